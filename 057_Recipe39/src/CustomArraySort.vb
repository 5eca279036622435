' Lists the files directly under C:\ in name order, using a comparer whose sort key (name,
' creation time or size) is fixed when it is constructed. Array.Sort calls Compare on pairs of
' FileInfo objects, and Main prints the sorted names.
Imports System.IO
Imports System.Collections

Public Class FileInfoComparer
  Implements IComparer

  Private _CompareType As FileInfoCompareType

  Public ReadOnly Property CompareType() As FileInfoCompareType
    Get
      Return _CompareType
    End Get
  End Property

  Public Sub New(ByVal compareType As FileInfoCompareType)
    Me._CompareType = compareType
  End Sub

  ''' <summary>
  ''' Both arguments are cast to FileInfo, so a non-FileInfo element throws. A CompareType outside
  ''' the three cases leaves the result at 0, so every pair counts as equal.
  ''' </summary>
  Public Function Compare(ByVal objA As Object, ByVal objB As Object) As Integer Implements IComparer.Compare
    Dim CompareResult As Integer
    Dim FileA As FileInfo = CType(objA, FileInfo)
    Dim FileB As FileInfo = CType(objB, FileInfo)

    Select Case CompareType
      Case FileInfoCompareType.CreateDate
        CompareResult = DateTime.Compare(FileA.CreationTime, FileB.CreationTime)

      Case FileInfoCompareType.Name
        CompareResult = String.Compare(FileA.Name, FileB.Name)

      Case FileInfoCompareType.Size
        ' The Long lengths widen to Decimal, so no overflow can occur.
        CompareResult = Decimal.Compare(FileA.Length, FileB.Length)

    End Select

    Return CompareResult
  End Function

End Class

Public Enum FileInfoCompareType
  Name
  CreateDate
  Size
End Enum

Module CustomArraySort
  Sub Main()
    Dim MainDir As New DirectoryInfo("C:\")
    Dim ListOfFiles() As FileInfo = MainDir.GetFiles()

    'Details zuerst nach Name sortieren 
    Array.Sort(ListOfFiles, New FileInfoComparer(FileInfoCompareType.Name))

    Console.WriteLine("Eine alphabetische Dateiliste:")
    For Each foundFile As FileInfo In ListOfFiles
      Console.WriteLine(foundFile.Name)
    Next

    ' Waits for Enter so the console window stays open.
    Console.ReadLine()
  End Sub

End Module
