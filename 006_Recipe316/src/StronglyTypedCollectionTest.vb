''' <summary>
''' Builds a KundeCollection, adds one Kunde, then waits for console input.
''' </summary>
Public Module StronglyTypedCollectionTest

    Sub Main()

        Dim meineKunden As New KundeCollection
        meineKunden.Add(New Kunde(1001, "Henry", "Bloge"))

        Console.ReadLine()

    End Sub

End Module
