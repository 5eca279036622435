' Loads an orders file, prints each product name found by XPath, then waits for Enter.
Imports System.Xml

Public Module XPathSearchTest

    Public Sub Main()
        Dim xmlDoc As New XmlDocument
        ' The relative path resolves against the working directory, two folder levels up.
        xmlDoc.Load("..\..\orders.xml")
        ' Anzeigen der Produktnamen
        Dim nodelist As XmlNodeList = xmlDoc.SelectNodes("/Bestellung/Produkte/Produkt/Name")
        Dim node As XmlNode
        For Each node In nodelist
            Console.WriteLine(node.InnerText)
        Next
        Console.ReadLine()
    End Sub

End Module
