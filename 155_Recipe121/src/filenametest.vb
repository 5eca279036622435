''' <summary>
''' Moves a relative file path into another folder by keeping only its file name, then prints it.
''' </summary>
Public Module FilenameTest

  <STAThread>
  Public Sub Main()

    Dim path As String = "..\..\myfile.txt"
    Dim newPath As String = "c:\Temp"

    ' Dropping the "..\..\" parts leaves "myfile.txt", giving "c:\Temp\myfile.txt".
    path = System.IO.Path.GetFileName(path)
    newPath = System.IO.Path.Combine(newPath, path)

    Console.WriteLine(newPath)
    ' Waits for Enter so the printed path stays visible.
    Console.ReadLine()

  End Sub

End Module
