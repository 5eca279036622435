''' <summary>
''' A product whose ID is written as the XML attribute "id", with a name and a Decimal price. The
''' empty constructor lets XmlSerializer create it.
''' </summary>
Public Class Produkt
    <Xml.Serialization.XmlAttribute("id")> Public Property ID As String
    Public Property Name As String
    Public Property Preis As Decimal

    Public Sub New()
    End Sub

    Public Sub New(ByVal id As String, ByVal name As String, ByVal preis As Decimal)
        Me.ID = id
        Me.Name = name
        Me.Preis = preis
    End Sub
End Class
