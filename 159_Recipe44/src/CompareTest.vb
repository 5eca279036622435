''' <summary>
''' Contrasts reference identity with name-based comparison of two separately built Person objects.
''' </summary>
Public Module CompareTest

    Public Sub Main()

        Dim person1 As New Person("Jonas", "Brenner")
        Dim person2 As New Person("Jonas", "Brenner")

        ' Two New calls give distinct objects, so Is is False here.
        If person1 Is person2 Then
            Console.WriteLine("Diese Person-Objekte verweisen auf dieselben Daten im Speicher.")
        End If

        If person1.CompareTo(person2) = 0 Then
            Console.WriteLine("Diese Person-Objekte repräsentieren dieselbe Person.")
        End If

        Console.ReadLine()

    End Sub

End Module
