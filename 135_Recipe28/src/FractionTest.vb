''' <summary>
''' Checks that two separately built 2/3 fractions compare equal, then adds and divides by 1/2 and
''' prints the result.
''' </summary>
Public Module FractionTest
    Sub Main()
        Dim a As Fraction = New Fraction(2, 3)
        Dim b As Fraction = New Fraction(1, 2)
        Dim c As Fraction = New Fraction(2, 3)
        ' Distinct instances, so this passes only if Equals compares values, not references.
        If (a.Equals(c)) Then
            Console.WriteLine("Wertegleichheittest bestanden.")
        End If

        ' 2/3 + 1/2 gives 7/6.
        a = a.Add(b)

        ' 7/6 divided by 1/2 gives 14/6, reduced to 7/3.
        a = a.DivideBy(b)
        Console.WriteLine(a.ToString())
        ' Waits for Enter so the console output stays visible.
        Console.ReadLine()
    End Sub

End Module
