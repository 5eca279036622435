Imports System.IO

Public Module SortedListTest

    Public Sub Main()

        Dim myDirInfo As New DirectoryInfo("C:\")
        ' Only files directly in the root are listed; subfolders are skipped.
        Dim myFileInfoList As FileInfo() = myDirInfo.GetFiles()

        ' Create a new sorted list
        Dim mySortedList As New SortedList()

        ' Add the FileInfo items by name
        Dim currentFileInfo As FileInfo
        For Each currentFileInfo In myFileInfoList
            ' Add throws on a duplicate key, but file names within one folder are distinct.
            mySortedList.Add(currentFileInfo.Name, currentFileInfo)
        Next

        ' Print the dictionary entries to the console
        Dim myDictionaryEntry As DictionaryEntry
        Dim myEnumerator As IDictionaryEnumerator = mySortedList.GetEnumerator()
        ' SortedList enumerates in key order, so names print sorted.
        Do While myEnumerator.MoveNext
            myDictionaryEntry = CType(myEnumerator.Current, DictionaryEntry)

            ' Get the FileInfo item from value and write Name to the console
            Console.WriteLine(CType(myDictionaryEntry.Value, FileInfo).Name)
        Loop

        ' Wait for the user to end the program
        Console.ReadLine()
    End Sub

End Module
