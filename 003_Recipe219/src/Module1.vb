''' <summary>
''' Compares two fixed three-byte arrays byte by byte, prints whether they match, then waits for
''' Enter.
''' </summary>
Module Module1

    Sub Main()
        Dim test1() As Byte = {32, 22, 10}
        Dim test2() As Byte = {32, 12, 10}
        Dim matches As Boolean

        matches = CompareByteArrays(test1, test2)
        Console.WriteLine("Übereinstimmung: " & matches.ToString())
        Console.ReadLine()
    End Sub
    Private Function CompareByteArrays( _
    ByVal arrayA() As Byte, _
    ByVal arrayB() As Byte) As Boolean
        ' Unequal lengths throw rather than return False, so callers must pass equal-length
        ' arrays.
        If arrayA.Length <> arrayB.Length Then
            Throw New ArgumentException( _
            "Arrays müssen dieselbe Länge haben")
        End If
        Dim i As Integer
        For i = 0 To arrayA.Length - 1
            ' Stops at the first differing byte; here index 1 (22 vs 12) yields False.
            If arrayA(i) <> arrayB(i) Then Return False
        Next i
        ' Two empty arrays also reach this line and count as matching.
        Return True
    End Function
End Module
