Public Module Benchmark

    Public Sub Main()

        ' Stoppuhr vorbereiten
        Dim ZeitStart, ZeitEnde As DateTime
        ' The output uses the interval's TotalMilliseconds.
        Dim Dauer As TimeSpan

        ' Startzeit speichern
        ZeitStart = DateTime.Now

        ' Die zu messende Anweisung aufrufen
        DoSomething()

        ' Die Anzahl der vergangenen Millisekunden berechnen, indem die
        ' Startzeit von der aktuellen Zeit verringert wird
        Dauer = DateTime.Now.Subtract(ZeitStart)

        ' Das Ergebnis ausgeben
        Console.WriteLine("Gesamtzeit: " & Dauer.TotalMilliseconds.ToString())
        ' Waits for Enter so the result stays visible before the program ends.
        Console.ReadLine()

    End Sub

    Private Sub DoSomething()

        For i As Integer = 1 To 1000
            Dim o As New Object
            o.ToString()
        Next

    End Sub

End Module
