Public Module QueueTest
  Sub Main()
    Dim queue As New Queue
    ' Werte an Queue anhängen
    queue.Enqueue("Element A")
    queue.Enqueue("Element B")
    queue.Enqueue("Element C")

    Dim currentValue As String

    ' So lange im Queue-Objekt Werte sind,
    ' Wert abrufen und Anzahl der noch übrigen Elemente ausgeben
    While queue.Count > 0
      ' The non-generic Queue returns Object, hence CStr; items leave oldest first.
      currentValue = CStr(queue.Dequeue())
      Console.WriteLine("Abgerufen: " & currentValue)
      Console.WriteLine(queue.Count.ToString & " Element(e) noch übrig.")
    End While

    ' Waits for Enter so the window stays open.
    Console.ReadLine()

  End Sub

End Module
