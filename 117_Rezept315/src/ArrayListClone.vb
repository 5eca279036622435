Module ArrayListClone
    Sub Main()
        ' Neue ArrayList mit drei Strings erstellen.
        Dim arrayList1 As New ArrayList
        arrayList1.Add("blue") 
        arrayList1.Add("green") 
        arrayList1.Add("yellow") 

        ' Kopieren mit Clone.
        Dim arrayList2 As ArrayList = _
            CType(arrayList1.Clone(), ArrayList)

        ' Erstellen Sie eine tiefen Kopie von arrayList2 namens arrayList3 
        Dim arrayList3 As New ArrayList

        Dim s As String
        For Each s In arrayList2
            ' Strings are immutable, so no change through one list can show up in another.
            arrayList3.Add(s.Clone())
        Next s

        ' Waits for Enter so the console window stays open.
        Console.ReadLine()

    End Sub
End Module
