''' <summary>
''' Prints a row of 100 dashes, then waits for Enter before exiting.
''' </summary>
Public Module StringTest
    Public Sub Main()
        Dim line As String = New String("-"c, 100)
        Console.WriteLine(line)
        Console.ReadLine()
    End Sub
End Module
