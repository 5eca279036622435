Module IrregularArrayTest
    Sub Main()
        ' Holds lengths, not upper bounds: length 5 from lower bound -5 gives indexes -5 to -1.
        Dim bounds() As Integer = {5}
        Dim lowerBounds() As Integer = {-5}
        Dim arr As Array
        Dim i As Integer

        'A = CreateInstance(type, n1, n2, n3, ...)
        '----oder----
        'A = CreateInstance(type, lengths(), lowerBounds())
        '
        'n(x): Anzahl der Elemente für die jeweilige Dimension.
        'type: Der Typ der Elemente im Vektor.
        'A: Der resultierende Vektor.
        '
        arr = Array.CreateInstance(GetType(String), bounds, lowerBounds)
        Console.WriteLine("Untere Bereichsgrenze: " & arr.GetLowerBound(0).ToString)
        Console.WriteLine("Obere Bereichsgrenze: " & arr.GetUpperBound(0).ToString)
        arr(-3) = "Dies ist ein Test."

        ' The bounds, not 0, drive the loop; unset slots are Nothing and print blank.
        For i = arr.GetLowerBound(0) To arr.GetUpperBound(0)
            Console.WriteLine(i.ToString & ": " & arr(i))
        Next
        Console.ReadLine()
    End Sub
End Module
