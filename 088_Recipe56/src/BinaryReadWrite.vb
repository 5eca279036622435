' Prints the name and byte size of each .txt file in c:\temp, then waits for Enter.
Imports System.IO

Public Module BinaryReadWrite
    Sub Main()
        Dim dirInfo As New DirectoryInfo("c:\temp")

        Dim files() As FileInfo = dirInfo.GetFiles("*.txt")
        Dim aFile As FileInfo
        For Each aFile In files
            Console.Write("Name: " + aFile.Name + "  ")
            Console.WriteLine("Größe: " + aFile.Length.ToString())
        Next
        ' Keeps the console window open until Enter is pressed.
        Console.ReadLine()
    End Sub
End Module
