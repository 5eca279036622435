' Prints each host evidence object attached to the running assembly, with a blank line after each,
' then waits for Enter.
Imports System.Reflection

Public Module ShowAssemblyEvidence

    Public Sub Main()
        Dim asm As Assembly = Assembly.GetExecutingAssembly()
        Dim enumerator As System.Collections.IEnumerator = asm.Evidence.GetHostEnumerator()
        While enumerator.MoveNext()
            Console.WriteLine(enumerator.Current.ToString())
            Console.WriteLine()
        End While
        ' Keeps the console window open so the output can be read.
        Console.ReadLine()
    End Sub

End Module
