Public Module ArrayListTest
    ' Erstellen einer ArrayList-Instanz und Hinzufügen von
    ' und Entfernen von Objekten
    Public Sub Main()
        Dim farbe As String


        Dim arrFarben As ArrayList = New ArrayList
        arrFarben.Add("blue")
        arrFarben.Add("green")
        arrFarben.Add("yellow")
        arrFarben.Add("red")
        ' Removes "blue", so every later element shifts down one index.
        arrFarben.RemoveAt(0)
        ' Removes only the first equal entry and does nothing if none matches; "yellow" and "red"
        ' remain.
        arrFarben.Remove("green")

        Console.WriteLine("Elemente: " + arrFarben.Count.ToString)
        ' Iteration über die ArrayList, um ihren Inhalt anzuzeigen
        For Each farbe In arrFarben
            Console.WriteLine(farbe)
        Next
        Console.ReadLine()
    End Sub
End Module
