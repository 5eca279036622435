' Prints 100 random integers from 1 to 10 on one line, then waits for Enter.
Imports System.Console

Public Module RandomTest

    Public Sub Main()
        Dim rand As Random = New Random()
        Dim Number As Double = rand.NextDouble()
        Dim iCounter As Integer

        WriteLine("100 Zahlen zwischen 1 und 10 generieren.")

        ' 100 Zahlen generieren mit der Methode Next
        For iCounter = 1 To 100
            ' The upper bound of Next is exclusive, so passing 11 yields values 1 through 10.
            Write(rand.Next(1, 11).ToString + " ")
        Next


        ReadLine()

    End Sub
End Module
