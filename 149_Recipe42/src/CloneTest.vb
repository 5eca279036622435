Public Module CloneTest

    Public Sub Main()
        ' So definieren Sie ein Objekt für eine einzelne Person 
        Dim Paar, Klon As VerheiratetesPaar
        Dim Meg As New Person("Anna", "Muster")
        Dim John As New Person("Peter", "Beispiel")

        ' Erzeugen Sie nun ein Paar-Objekt.
        Paar = New VerheiratetesPaar(Meg, John)
        ' Und klonen Sie es
        Klon = CType(Paar.Clone, VerheiratetesPaar)

        ' Sehen Sie, ob die Verweise identisch sind  
        If Paar Is Klon Then
            Console.WriteLine("Die Verweise sind gleich. Das Klonen ist fehlgeschlagen.")
        Else
            Console.WriteLine("Es gibt zwei verschiedene VerheiratetesPaar-Objekte.")
        End If

        ' Or tests both partners, and sharing either one means the copy is only shallow, because a
        ' deep copy needs its own object for each partner.
        If Paar.PartnerA Is Klon.PartnerA Or Paar.PartnerB Is Klon.PartnerB Then
            Console.WriteLine("Es wurde eine flache Kopie erstellt. Einige Daten überschneiden sich.")
        Else
            Console.WriteLine("Jedes VerheiratetesPaar-Objekt hat eine andere Paarung von Person-Objekten.")
        End If
        ' Waits for Enter so the console window stays open long enough to read the results.
        Console.ReadLine()
    End Sub
End Module
