Imports System.Web.Services
Imports System.IO

''' <summary>
''' Receives a file as a whole byte array from the client and writes it into the site's Upload
''' folder.
''' </summary>
<WebService(Namespace:="http://tempuri.org/")> _
Public Class UploadData
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' Path.GetFileName keeps only the file name from the client's name, so the file always lands
    ''' directly in Upload, and FileMode.Create overwrites a file already there.
    ''' </summary>
    <WebMethod()> _
    Public Sub UploadFile(ByVal originalName As String, ByVal buffer As Byte())
        'Datei im Upload-Ordner der Site speichern
        Dim fs As New FileStream(Path.Combine(Server.MapPath("Upload"), Path.GetFileName(originalName)), FileMode.Create)
        fs.Write(buffer, 0, buffer.Length)
        fs.Close()
    End Sub

End Class
