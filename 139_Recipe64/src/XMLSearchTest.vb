' Loads an order XML file, adds up the text of every Preis element as a Decimal, and prints the
' total.
Option Strict On
Imports System
Imports System.Xml



Module XmlSearchTest

    Sub Main()

        Dim Doc As New XmlDocument
        Doc.Load("..\..\orders.xml")

        'search all Price nodes
        Dim PricesList As XmlNodeList

        PricesList = Doc.GetElementsByTagName("Preis")

        'calculate total price

        Dim Gesamtpreis As Decimal
        Dim n As XmlNode

        For Each n In PricesList
            ' The first child is taken to be the price text; Decimal.Parse uses the current
            ' culture, so a non-numeric price throws.
            Gesamtpreis += Decimal.Parse(n.ChildNodes(0).Value)
        Next

        Console.WriteLine("Gesamtpreis der Bestellung: " & _
            Gesamtpreis.ToString)

        Console.ReadLine()

    End Sub

End Module
