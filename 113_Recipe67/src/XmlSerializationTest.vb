Imports System.IO
Imports System.Xml.Serialization

Public Module XmlSerializationTest

    Public Sub Main()

        ' create and populate objects
        Dim kunde As New Kunde("CMPSO33UL", "CompuStation")
        Dim produkt1 As New Produkt("2003", "Taschenrechner", Convert.ToDecimal(24.99))
        Dim produkt2 As New Produkt("4311", "Laser-Drucker", Convert.ToDecimal(400.75))
        Dim produkte() As Produkt = {produkt1, produkt2}
        Dim order As New Bestellung("2003-04-12-4996", kunde, produkte)

        ' create and initialize serializer class
        Dim objSerializer As New XmlSerializer(GetType(Bestellung))
        ' FileMode.Create overwrites any existing orders.xml.
        Dim fileStream As New FileStream("orders.xml", FileMode.Create)

        ' serialize object then close file
        objSerializer.Serialize(fileStream, order)
        ' Closing flushes the XML to disk and frees the file before it is reopened for reading
        ' below.
        fileStream.Close()

        ' deserialize object then close file
        fileStream = New FileStream("orders.xml", FileMode.Open)
        ' Deserialize returns Object, so this assignment relies on the implicit conversion allowed
        ' when Option Strict is off.
        order = objSerializer.Deserialize(fileStream)
        fileStream.Close()

        ' access and display data from XML
        Dim p As Produkt
        For Each p In order.Produkte
            Console.WriteLine(p.Name & ": " & p.Preis.ToString())
        Next

        Console.ReadLine()

    End Sub

End Module
