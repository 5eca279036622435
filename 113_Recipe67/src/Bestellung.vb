''' <summary>
''' Holds an order's ID, Kunde and Produkt array; the parameterless constructor and public
''' read-write properties let XmlSerializer rebuild it, with ID written as the XML attribute "id".
''' </summary>
Public Class Bestellung
    Private _ID As String
    Private _Kunde As Kunde
    Private _Produkte() As Produkt

    Public Sub New(ByVal id As String, ByVal kunde As Kunde, ByVal produkte() As Produkt)
        Me.ID = id
        Me.Kunde = kunde
        ' The array reference is stored, not copied, so later changes to the caller's array show
        ' through Produkte.
        Me.Produkte = produkte
    End Sub

    Public Sub New()
    End Sub

    <Xml.Serialization.XmlAttributeAttribute("id")> Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property

    Property Kunde() As Kunde
        Get
            Return _Kunde
        End Get
        Set(ByVal Value As Kunde)
            _Kunde = Value
        End Set
    End Property

    Property Produkte() As Produkt()
        Get
            Return _Produkte
        End Get
        Set(ByVal Value As Produkt())
            _Produkte = Value
        End Set
    End Property
End Class
