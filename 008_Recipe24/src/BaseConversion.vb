Option Strict On
Imports System

Public Module BaseConversion

    Sub Main()


        Dim number As Integer = 3023
        Console.WriteLine("Dezimal:     " & number.ToString())
        ' Convert.ToString accepts only bases 2, 8, 10 or 16; 3023 prints as 101111001111.
        Console.WriteLine("Binär:       " & Convert.ToString(number, 2))
        Console.WriteLine("Oktal:       " & Convert.ToString(number, 8))
        ' The hex digits come out lowercase, so 3023 prints as bcf.
        Console.WriteLine("Hexadezimal: " & Convert.ToString(number, 16))

        ' Waits for Enter so the output stays visible.
        Console.ReadLine()

    End Sub

End Module
