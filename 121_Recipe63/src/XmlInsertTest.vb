Imports System
Imports System.Xml

Public Module XmlInsertTest

''' <summary>
''' Loads the order file, appends one Produkt with id, Name and Preis to the root's second child
''' node, then saves.
''' </summary>
Sub Main()

    'XmlDocument instanziieren und XML-Dokument laden
    Dim xmlDoc As New XmlDocument
    xmlDoc.Load("..\..\orders.xml")

    ' Neuen Knoten erzeugen und mit Inhalt füllen:
    ' Dieses Beispiel wurde so verändert, dass einer der "Bestellung"-Knoten
    ' Daten zu einem weiteren Produkt bekommt.
    ' <Produkt id="4312">
    '      <Name>Hefter</Name>
    '      <Preis>12.20</Preis>
    ' </Produkt>

    ' Neuen Knoten anlegen
    Dim newNode As XmlNode = xmlDoc.CreateElement("Produkt")
    ' Attribut erzeugen und füllen
    Dim newAttr As XmlAttribute
    newAttr = xmlDoc.CreateAttribute("id")
    newAttr.Value = "4312"
    ' Attribut an Knoten anfügen
    newNode.Attributes.Append(newAttr)
    ' Weitere neue Kindelemente anlegen und in den Baum einhängen
    Dim nameNode, priceNode As XmlNode
    nameNode = xmlDoc.CreateElement("Name")
    priceNode = xmlDoc.CreateElement("Preis")
    newNode.AppendChild(nameNode)
    ' Append order fixes the output order: Name comes before Preis.
    newNode.AppendChild(priceNode)
    ' Textknoten einhängen
    nameNode.AppendChild(xmlDoc.CreateTextNode("Hefter"))
    ' The price is written as literal text, so the current culture cannot change "12.20".
    priceNode.AppendChild(xmlDoc.CreateTextNode("12.20"))
    ' Fertigen Knoten an den Baum anhängen
    ' An den zweiten Kindknoten des Wurzelelements anfügen
    xmlDoc.DocumentElement.ChildNodes(1).AppendChild(newNode)

    ' Dokument sichern
    xmlDoc.Save("orders.xml")
    Console.WriteLine("Änderungen gespeichert.")
    ' Waits for Enter so the console stays open.
    Console.ReadLine()

End Sub

End Module
