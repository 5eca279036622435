Imports System.Xml

'''<summary>
''' represents an order containing 
''' one or more order-products
''' </summary>
Public Class Bestellung

    '''<summary>Public Property</summary>
    Public Property ID As String
    '''<summary>Public Property</summary>
    Public Property Kunde As Kunde
    '''<summary>Public Property</summary>
    Public Property Produkte As Produkt()

    '-----------------------------------------------------
    'constructors

    '''<summary>Public New</summary>
    Public Sub New(ByVal id As String, ByVal kunde As Kunde, ByVal produkte As Produkt())
        Me.ID = id
        Me.Kunde = kunde
        Me.Produkte = produkte
    End Sub

    '''<summary>Public New</summary>
    Public Sub New(ByVal xmlFilePath As String)
        Load(xmlFilePath)
    End Sub

    '-----------------------------------------------------
    'methods

    '''<summary>Public Sub</summary>
    Public Sub Load(ByVal xmlFilePath As String)

        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(xmlFilePath)

        'get the bestellung node
        Dim node As XmlNode

        ' Only the first match is used. A missing element gives Nothing here, and the next
        ' line then throws.
        node = xmlDoc.GetElementsByTagName("Bestellung")(0)
        ' Attributes are read by position, so the identifier must be the element's first
        ' attribute.
        ID = node.Attributes.Item(0).Value

        node = xmlDoc.GetElementsByTagName("Kunde")(0)
        Kunde = New Kunde(node.Attributes.Item(0).Value, node.InnerText)

        'get the produkt node(s)
        Dim coll As XmlNodeList
        Dim arr As New ArrayList

        coll = xmlDoc.GetElementsByTagName("Produkt")
        ' This matches Produkt elements at any depth, in document order.
        For Each node In coll
            ' Child nodes are read by position, so a comment before them shifts the fields.
            ' Decimal.Parse follows the current culture.
            arr.Add(New Produkt(node.Attributes.Item(0).Value, node.ChildNodes(0).InnerText, Decimal.Parse(node.ChildNodes(1).InnerText)))
        Next
        ' With no Produkt elements this gives an empty array, not Nothing.
        Produkte = CType(arr.ToArray(GetType(Produkt)), Produkt())

    End Sub

    ''' <summary>
    ''' not implemented here
    ''' </summary>
    Public Sub Save(ByVal xmlFilePath As String)

    End Sub

End Class
