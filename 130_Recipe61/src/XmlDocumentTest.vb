' Reads an orders XML file and prints its order number, its customer and how many products it
' lists.
Imports System.Xml

Public Module XmlDocumentTest

  Sub Main()

    Dim objDoc As New XmlDocument()
    Dim objNode As XmlNode
    objDoc.Load("..\..\orders.xml")

    objNode = objDoc.DocumentElement
    ' Takes the root's first attribute by position, whatever its name.
    Console.WriteLine("Dies ist Bestellung Nr.: " & objNode.Attributes(0).Value)

    Dim objChild As XmlNode
    For Each objChild In objDoc.DocumentElement.ChildNodes

      Select Case objChild.Name
        Case "Kunde"
          Console.WriteLine("Bestellt von: " & _
            objChild.ChildNodes(0).ChildNodes(0).Value)
        Case "Produkte"
          Console.WriteLine("Bestellt wurde(n) " & _
            objChild.ChildNodes.Count.ToString & " Produkt(e)")
      End Select
    Next

    Console.ReadLine()

  End Sub

End Module
