''' <summary>
''' A customer whose ID is written as the XML attribute "id". The empty constructor lets
''' XmlSerializer create it.
''' </summary>
Public Class Kunde
    <Xml.Serialization.XmlAttribute("id")> Public Property ID As String
    Public Property Name As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal id As String, ByVal name As String)
        Me.ID = id
        Me.Name = name
    End Sub
End Class
