' Loads the System.Web assembly and prints each assembly it references, by name and version, to
' the console.
Option Explicit On 
Option Strict On
Imports System.Reflection

Public Module TestReflection

    Public Sub Main()
        Dim asmPrev As Assembly = Assembly.GetExecutingAssembly()
        Dim asmCur As Assembly
        asmCur = Assembly.LoadWithPartialName("System.Web")

        Dim asmNames() As AssemblyName = asmCur.GetReferencedAssemblies()
        For Each asmName As AssemblyName In asmNames
            Console.Write(asmName.Name & " (")
            Console.WriteLine(asmName.Version.ToString() & ")")
        Next
        ' Waits for Enter so the listing stays visible before the program exits.
        Console.ReadLine()
        
    End Sub

End Module
