Public Module CreditCardTest

    Public Sub Main()
        If ValidateLuhn("5191701142626689") Then
            Console.WriteLine("Gültig.")
        Else
            Console.WriteLine("Ungültig.")
        End If
        Console.ReadLine()
    End Sub

    ''' <summary>
    ''' An empty string sums to zero and returns True.
    ''' </summary>
    Private Function ValidateLuhn(ByVal value As String) As Boolean
        Dim luhnTest As Integer = 0
        ' The rightmost check digit must never be doubled, so an even length means doubling
        ' starts at the first character. For example, in "59" only 5 is doubled: 10-9=1,
        ' 1+9=10, valid.
        Dim doubleVal As Boolean = (value.Length Mod 2 = 0)
        Dim digitChar As Char
        Dim digit As Integer
        For Each digitChar In value
            ' Any non-digit such as a space or dash throws a FormatException here.
            digit = Integer.Parse(digitChar)
            ' es muss jede zweite Ziffer verdoppelt werden
            If doubleVal Then
                digit *= 2
                ' wenn das Ergebnis der Verdoppelung höher als neun ist
                ' müssen die Stellen, welche das Ergebnis größer als neun
                ' macht, addiert werden (beispielsweise 2 * 6 = 12; 1 + 2 = 3)
                ' bei zwei stelligen Zahlen ist es einfach, von
                ' neun abzuziehen, d. h. 16 - 9 = 7, 12 - 9 = 3, usw.
                If digit > 9 Then digit -= 9
            End If
            ' alle Ziffern werden addiert
            luhnTest += digit
            ' von Verdoppeln der nächsten Ziffer 
            doubleVal = Not doubleVal
        Next
        ' wenn die Summe ohne Rest durch 10 teilbar ist, ist die Kartennummer gültig
        Return (luhnTest Mod 10 = 0)
    End Function

End Module
