' Prints how the relative name myfile.txt resolves against the process's current directory, then
' changes that directory to c:\ and resolves it again.
Imports System.IO

Public Module WorkingPath

    Public Sub Main()
        Console.WriteLine("Benutze: " & _
            Directory.GetCurrentDirectory())
        Console.Write("Der relative Pfad myfile.txt wird automatisch zu ")
        Console.WriteLine(Path.GetFullPath("myfile.txt"))
        Console.WriteLine("Das aktuelle Verzeichnis ändern in c:\")
        ' The current directory is shared by the whole process, so every later relative path
        ' resolves under c:\.
        Directory.SetCurrentDirectory("c:\")
        Console.Write("Der relative Pfad myfile.txt wird automatisch zu ")
        Console.WriteLine(Path.GetFullPath("myfile.txt"))
        ' Waits for Enter so the console window stays open.
        Console.ReadLine()
    End Sub

End Module
