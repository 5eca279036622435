Imports System
Imports System.Threading
Imports System.Collections

Public Module AsynchronousInvoke

    <MTAThread()> _
    Public Sub Main()

        'Aufrufliste dynamisch vergrößern
        Dim asyncCalls As New ArrayList()

        'Asynchrone Aufrufe absetzen
        Dim myTask As New TimeConsumingTask(AddressOf Delay)

        ' The three calls run at the same time, so they should finish in the order A, C, B,
        ' after about 10, 15 and 30 seconds.
        Dim ar1 As IAsyncResult = myTask.BeginInvoke(10, Nothing, Nothing)
        Dim ar2 As IAsyncResult = myTask.BeginInvoke(30, Nothing, Nothing)
        Dim ar3 As IAsyncResult = myTask.BeginInvoke(15, Nothing, Nothing)

        'Jeden Aufruf in die Warteliste aufnehmen
        asyncCalls.Add(ar1.AsyncWaitHandle)
        asyncCalls.Add(ar2.AsyncWaitHandle)
        asyncCalls.Add(ar3.AsyncWaitHandle)

        'Zeitaufzeichnung starten
        Dim beginTime As DateTime = DateTime.Now
        Dim index As Integer

        ' The array is rebuilt on each pass because the list shrinks.
        Do
            'Liste in ein Array-Objekt umwandeln
            Dim waitHandles As WaitHandle() = CType( _
               asyncCalls.ToArray(GetType(WaitHandle)), WaitHandle())
            Console.WriteLine("Warten...")

            'Warten, bis einer der Prozesse fertig ist
            index = WaitHandle.WaitAny(waitHandles)

            'Jeden Aufruf nach Abschluss aus der Liste entfernen
            asyncCalls.RemoveAt(index)

            'Verstrichene Zeit anzeigen
            Console.WriteLine( _
               DateTime.Now.Subtract( _
               beginTime).TotalSeconds.ToString() & " Sekunden vergangen.")

            'Zeigen, welche Aufrufe fertig sind
            Console.WriteLine("Aufruf A ist: " & ar1.IsCompleted.ToString())
            Console.WriteLine("Aufruf B ist: " & ar2.IsCompleted.ToString())
            Console.WriteLine("Aufruf C ist: " & ar3.IsCompleted.ToString())

        Loop While asyncCalls.Count <> 0
        Console.WriteLine("Fertig.")

    End Sub

    Private Function Delay(ByVal seconds As Integer) As Integer
        Dim beginTime As DateTime = DateTime.Now
        ' This busy loop keeps its thread busy for the whole delay.
        Do While DateTime.Now.Subtract(beginTime).TotalSeconds < seconds
        Loop
        Return seconds
    End Function

    'Delegate für einen zeitaufwendigen Prozess
    Private Delegate Function TimeConsumingTask( _
      ByVal seconds As Integer) As Integer

End Module
