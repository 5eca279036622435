''' <summary>
''' Splits a fixed sentence on whitespace into an ArrayList, prints the words, sorts them in place,
''' then prints them again.
''' </summary>
Public Module ArrayListSort

  Public Sub Main()
    Dim sentence As String = "The quick brown fox jumped over the lazy dog"

    Dim items As New ArrayList()
    items.AddRange(sentence.Split())

    Dim item As String

    Console.WriteLine("--- Unsortiert ---")

    For Each item In items
      Console.WriteLine(item)
    Next

    ' The default comparer compares strings culture-sensitively, so "The" sorts among the
    ' lowercase words rather than first.
    items.Sort()

    Console.WriteLine(vbCrLf & "---- Sortiert ----")

    For Each item In items
      Console.WriteLine(item)
    Next

    Console.ReadLine()
  End Sub

End Module
