' Loads an order from an XML file and prints each product's name and price to the console, one per
' line.
Imports System.Xml

Public Module XmlToObject

    '''-------------------------------------------------------------------------
    ''' <remarks>Uses the Bestellung class defined in Bestellung.vb</remarks>
    Sub Main()
        ' The relative path resolves against the current working directory.
        Dim b As New Bestellung("..\..\orders.xml")
        For Each p As Produkt In b.Produkte
            Console.WriteLine(p.Name & ": " & p.Preis.ToString)
        Next
        ' Waits for Enter before the program exits.
        Console.ReadLine()
    End Sub

End Module
