Public Module ArrayListTest

   Public Sub Main()

      ' Create and initialize a String array.
      Dim arr() As String = {"blue", "green", "pink", "yellow"}
      ' For Each casts each ArrayList Object to this String; non-String elements would throw.
      Dim s As String

      ' Create an ArrayList and add 4 strings to it.
      Dim al As New ArrayList()

      ' Add all the elements of the array to the ArrayList.
      al.AddRange(arr)

      ' Now use the IEnumerator interface to read the
      ' String objects from the ArrayList.
      For Each s In al
         Console.WriteLine(s)
      Next
      ' Holds the window open until Enter.
      Console.ReadLine()
   End Sub
End Module
