Option Strict On 
Option Explicit On 

Module HashtableTest
   Public Sub Main()
      'Anlegen einer neuen Hashtable und Initialisierung
      Dim myTable As New Hashtable
      Dim objectBehindStringA As String = "ElementA"
      Dim objectBehindStringB As String = "ElementB"

      'Objekte hinzufügen
      'Das erste Element ist ein String, an den 
      'das String-Objekt objectBehindStringA gebunden wird
      myTable.Add("Erstes Element", objectBehindStringA)

      'Das zweite Element ist ein String, an den 
      'das String-Objekt objectBehindStringB gebunden wird
      myTable.Add("Zweites Element", objectBehindStringB)

      'Iterieren und ausgeben der Keys 
      'und Values der Hashtable
      Dim entry As DictionaryEntry

      'Ein IDictionaryEnumerator holt sich ein Element
      'über GetEnumerator aus der Auflistung
      For Each entry In myTable

         ' The output order follows the keys' hashes, not the order they were added, so the two
         ' entries may appear in either order.
         Console.WriteLine("Schlüssel: " & _
                            entry.Key.ToString())
         Console.WriteLine("Objekt: " & _
                            entry.Value.ToString())
         Console.WriteLine()
      Next

      ' Waits for Enter so the console window stays open after the listing.
      Console.ReadLine()
   End Sub
End Module
