''' <summary>
''' Prints the number of command-line arguments in German, then each argument on its own line.
''' </summary>
Public Module CommandLineArguments
    Sub Main(ByVal args() As String)
        Dim argument As String
        Console.WriteLine("Sie haben " & args.Length.ToString & " Parameter übergeben.")
        For Each argument In args
            Console.WriteLine(argument)
        Next
        ' Waits for Enter so the console window stays open after printing.
        Console.ReadLine()
    End Sub
End Module
