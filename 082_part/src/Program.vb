''' <summary>
''' Prints a fixed message to the console, then waits for Enter before exiting.
''' </summary>
Module CompileTest
    <STAThread()>
    Sub Main()
        Console.WriteLine("Ich wurde dynamisch erstellt!")
        Console.ReadLine()
    End Sub
End Module
