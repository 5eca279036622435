' Splits a sentence on whitespace, collects words matching a fixed animal list in an ArrayList,
' then prints them from a String array; here that prints "fox" then "dog".
Imports System.Collections

Public Module ArrayListTest

  Public Sub Main()
    Dim sentence As String = _
      "The quick brown fox jumps over the lazy dog"
    Dim animals() As String = FindAnimalWords(sentence)
    For Each animal As String In animals
      Console.WriteLine(animal)
    Next
    Console.ReadLine()
  End Sub

  Private Function FindAnimalWords(ByVal sentence As String) _
    As String()

    Dim words As String() = sentence.Split()

    Dim found As New ArrayList()
    For Each word As String In words
      Select Case word
        ' Matching is exact and case-sensitive, so "Fox" or "dog." would be skipped.
        Case "dog", "cat", "fox", "mouse"
          found.Add(word)
      End Select
    Next

    ' Copy the elements from the list to a strongly typed array
    Return CType(found.ToArray(GetType(String)), String())

  End Function


End Module
