''' <summary>
''' Checks that two separately built 3+3i instances compare equal by value, then computes
''' (3+3i)*(1-4i)+(3+3i) = (15-9i)+(3+3i) and prints "18, -6i" before waiting for Enter.
''' </summary>
Public Module ComplexNumberTest

    Public Sub Main()
        ' Berechnung von (3+3i)*(1-4i)+(3+3i)
        Dim cn1 As New ComplexNumber(3, 3)
        Dim cn2 As New ComplexNumber(1, -4)
        Dim cn3 As New ComplexNumber(3, 3)

        ' Wertegleichheitstest
        If cn1.Equals(cn3) Then
            Console.WriteLine("Wertegleichheitstest bestanden.")
        End If

        cn1 = cn1.Multiply(cn2)
        cn1 = cn1.Add(cn3)

        Console.WriteLine(cn1.ToString)
        Console.ReadLine()

    End Sub

End Module
