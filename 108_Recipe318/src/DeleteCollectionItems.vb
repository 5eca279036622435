Imports System

Public Module DeleteCollectionItems

   Public Sub Main()
      Dim arr As New ArrayList, arr2 As New ArrayList
      Dim elem As String

      arr.Add("Dies")
      arr.Add("ist")
      arr.Add("ein")
      arr.Add("einfacher")
      arr.Add("Test")

      'Suche in der ArrayList nach Einträgen, die mit dem Buchstaben 'E' beginnen
      For Each elem In arr
         ' ToUpper lets lowercase "ein" and "einfacher" match as well.
         If elem.Substring(0, 1).ToUpper = "E" Then
            arr2.Add(elem)
         End If
      Next

      'Jetzt Einträge aus arr löschen, die in arr2 enthalten sind
      For Each elem In arr2
         ' Loops over arr2 so arr is never changed inside its own For Each, which would throw;
         ' Remove drops only the first equal entry.
         arr.Remove(elem)
      Next

      'Jetzt noch den Inhalt von arr ausgeben
      For Each elem In arr
         Console.WriteLine(elem)
      Next

      Console.ReadLine()
   End Sub

End Module
