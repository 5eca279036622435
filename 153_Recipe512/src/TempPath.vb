' Gets a unique temporary file path, reopens that file, then deletes it and waits for Enter.
Option Explicit On
Imports System
Imports System.IO
Imports Microsoft.VisualBasic

Public Module TempPath
    <STAThread()> _
    Public Sub Main()
        ' GetTempFileName already creates an empty file, so FileMode.Create below truncates it
        ' rather than making a new one.
        Dim sourceFileName As String = Path.GetTempFileName()
        Console.WriteLine("Using " & sourceFileName)

        ' First, create the temporary file.
        Dim src As New FileStream(sourceFileName, FileMode.Create)
        src.Close()
        File.Delete(sourceFileName)
        ' Keeps the console window open until Enter is pressed.
        Console.ReadLine()
    End Sub

End Module
