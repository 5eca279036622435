''' <summary>
''' Stores one Kunde keyed by its own ID, then waits for console input.
''' </summary>
Public Module StronglyTypedCollectionTest

Sub Main()

    Dim KundenDictionary As New KundeDictionary
    Dim Kunde1 As New Kunde(1001, "Henry", "Bloge")
    KundenDictionary.Add(Kunde1.ID, Kunde1)

    Console.ReadLine()

End Sub

End Module
