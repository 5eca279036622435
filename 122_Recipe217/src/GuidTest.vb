' Prints one newly generated GUID, then waits for a line of input.
Imports System
Public Module GuidTest

    Sub Main()

        Console.WriteLine(System.Guid.NewGuid.ToString())
        Console.ReadLine()

    End Sub

End Module
