Imports System.Net
Imports System.IO

Public Module DownloadTest

    Public Sub Main()

        ' Die Ressource, die heruntergeladen werden soll
        Dim Url As String = "http://www.sample-books.example/index.html"

        ' Create the request object.
        Dim Anfrage As HttpWebRequest
        Anfrage = CType(WebRequest.Create(Url), HttpWebRequest)


        ' Die Antwort aus dem Internet abrufen und auf den Datenstrom zugreifen
        Dim Antwort As WebResponse
        ' GetResponse throws a WebException on error status codes, so this message only prints
        ' after a successful response.
        Antwort = Anfrage.GetResponse
        Console.WriteLine("Antwort empfangen.")

        Dim Stream As New StreamReader(Antwort.GetResponseStream)
        Dim ResponseText As String = Stream.ReadToEnd
        Stream.Close()

        ' Den Text ausgeben
        Console.Write(ResponseText)
        ' Waits for Enter so the printed page stays visible.
        Console.ReadLine()


    End Sub

End Module
