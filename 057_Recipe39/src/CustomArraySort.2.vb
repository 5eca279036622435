Imports System.IO

Module CustomArraySort
  Sub Main()
    Dim MainDir As New DirectoryInfo("C:\")
    ' Lists only files directly in the root, without subdirectories.
    Dim ListOfFiles() As FileInfo = MainDir.GetFiles()

    'Details zuerst nach Name sortieren 
    Array.Sort(ListOfFiles, New FileInfoComparer(FileInfoCompareType.Name))

    Console.WriteLine("Eine alphabetische Dateiliste:")
    For Each foundFile As FileInfo In ListOfFiles
      Console.WriteLine(foundFile.Name)
    Next

    ' Keeps the window open until Enter.
    Console.ReadLine()
  End Sub

End Module
