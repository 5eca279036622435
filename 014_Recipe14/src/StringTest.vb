' Prints a fixed string upper-cased, then lower-cased, and waits for input.
Imports System.Console

Public Module StringTest

    Public Sub Main()
        Dim s As String
        Dim s1 As String = "hELLo"
        s = s1.ToUpper
        WriteLine(s)
        s = s1.ToLower
        WriteLine(s)
        ' Keeps the console open until Enter is pressed.
        ReadLine()
    End Sub

End Module
