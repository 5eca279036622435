Public Module Benchmark

    Public Sub Main()

        ' Stoppuhr vorbereiten
        Dim ZeitStart, ZeitEnde As DateTime
        ' Holds the whole elapsed interval, not just seconds; the output uses its
        ' TotalMilliseconds.
        Dim Sekunden As TimeSpan

        ' Startzeit speichern
        ZeitStart = DateTime.Now

        ' Die zu messende Anweisung aufrufen
        DoSomething()

        ' Die Anzahl der vergangenen Millisekunden berechnen, indem die
        ' Startzeit von der aktuellen Zeit verringert wird
        Sekunden = DateTime.Now.Subtract(ZeitStart)

        ' Das Ergebnis ausgeben
        Console.WriteLine("Gesamtzeit: " & Sekunden.TotalMilliseconds.ToString())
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
