Imports System.Xml
Imports System.IO

Public Module XmlBinaryTest

    <STAThread>
    Sub Main()

        ' XML-Dokument erzeugen und laden
        Dim doc As New XmlDocument()
        ' The relative path resolves from the working directory, two folders up.
        doc.Load("..\..\orders.xml")

        ' Neues Element erzeugen
        Dim xmlLogo As XmlNode = doc.CreateElement("Logo")

        ' Inhalt einer BMP-Datei einlesen und in Byte-Array schreiben
        Dim fs As New FileStream("logo.bmp", FileMode.Open)
        ' VB array bounds are upper indexes, so Length - 1 allocates exactly Length bytes; a file
        ' over Int32.MaxValue bytes makes ToInt32 throw.
        Dim logoBuffer(Convert.ToInt32(fs.Length) - 1) As Byte
        fs.Read(logoBuffer, 0, logoBuffer.Length)
        fs.Close()

        ' Byte-Array in Base64-String konvertieren
        Dim strBase64 As String = Convert.ToBase64String(logoBuffer)

        ' Text-Knoten mit Base64-String erzeugen und an Logo-Knoten anfügen
        xmlLogo.AppendChild(doc.CreateTextNode(strBase64))

        ' Element-Knoten an das erste Kind-Element von <Orders> anfügen
        doc.DocumentElement.ChildNodes(0).AppendChild(xmlLogo)

        ' XML-Dokument speichern
        doc.Save("orders_pic.xml")
        Console.WriteLine("Datei 'orders_pic.xml' wurde geschrieben.")

        ' Waits for Enter so the console window stays open.
        Console.ReadLine()
    End Sub

End Module
