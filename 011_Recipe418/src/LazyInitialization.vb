Public Module LazyInitialization

    Public Sub Main()

        ' Erstelle ein Objekt. Die Initialisierung findet an diesem Punkt
        ' nicht statt.
        Console.WriteLine("Erstelle Objekt.")
        Dim lazyObject As New MyObject()

        ' Auf die Daten im Objekt zugreifen. Das Objekt wird zuerst
        ' initialisiert.
        Console.WriteLine("Einen Wert abrufen.")
        ' The first read runs Initialize, so its message prints after "Einen Wert abrufen."
        Dim ObjectData As String = lazyObject.Data

        ' Waits for Enter so the output stays visible.
        Console.ReadLine()
    End Sub

End Module
