' Writes a line to a file in the user's assembly-scoped isolated store, then prints the store's
' size, scope and root file names.
Imports System.IO.IsolatedStorage
Imports System.IO

Public Module IsolatedStoreTest
    Public Sub Main()
        ' Create a Store
        Dim store As System.IO.IsolatedStorage.IsolatedStorageFile = IsolatedStorageFile.GetUserStoreForAssembly()
        store.CreateDirectory("MyFolder")
        ' Create a File
        Dim isfst As New IsolatedStorageFileStream("MyFile.txt", FileMode.Create, store)
        Dim writer As New StreamWriter(isfst)
        writer.WriteLine("Test")
        ' Closing the writer also flushes and closes the isolated stream.
        writer.Close()
        Console.WriteLine("Aktuelle Größe: " & store.CurrentSize.ToString)
        Console.WriteLine("Gültigkeitsbereich: " & store.Scope.ToString)
        Console.WriteLine("Enthaltene Dateien:")

        Dim sFile As String
        ' Only root-level files match, so MyFolder is not listed.
        For Each sFile In store.GetFileNames("*.*")
            Console.WriteLine(sFile)
        Next

        Console.ReadLine()
    End Sub
End Module
