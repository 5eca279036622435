Imports System.Console
Imports Mapack

Public Module MapackTest

    Public Sub Main()

        ' Row vector holding 5 and 2; its column count must equal b's row count for Multiply to
        ' work.
        Dim a As New Matrix(1, 2)
        a(0, 0) = 5
        a(0, 1) = 2
        Dim b As New Matrix(2, 1)
        b(0, 0) = 5
        b(1, 0) = 2

        ' A 1x2 by 2x1 product is 1x1: 5*5 + 2*2 = 29.
        Dim c As Matrix = a.Multiply(b)

        WriteLine(c.ToString)

        ' Waits for a line of input so the printed result stays visible before the program exits.
        ReadLine()
    End Sub
End Module
