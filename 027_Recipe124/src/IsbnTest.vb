Public Module IsbnTest

    Public Sub Main()

        ' Sample passes: weighted sum is 157, and 157 Mod 11 = 3 matches the last digit.
        If ValidateISBN("1861007353") Then

            Console.WriteLine("Gültig.")

        Else

            Console.WriteLine("Ungültig.")

        End If

        Console.ReadLine()

    End Sub

    Private Function ValidateISBN(ByVal value As String) As Boolean

        Dim i As Integer
        Dim total As Integer = 0
        Dim lastDigit As Integer

        '
        ' Neun-Digit-ISBN wird mit Faktoren von 1--9 multipliziert.
        '
        For i = 0 To value.Length - 2

            ' A non-digit character, such as X, makes Integer.Parse throw instead of returning
            ' False.
            total += Integer.Parse(value.Chars(i)) * (i + 1)

        Next

        '
        ' Das letze Digit ist die Prüfziffer.
        '
        lastDigit = Integer.Parse(value.Chars(value.Length - 1))

        '
        ' Akzeptieren, wenn der Rest der letzten Ziffer übereinstimmt.
        '
        Return total Mod 11 = lastDigit

    End Function

End Module
