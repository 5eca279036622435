Public Module StringTest
    ''' <summary>
    ''' Seven bytes encode to 12 Base64 characters, ending in "==" padding.
    ''' </summary>
    Sub Main()
        ' byte array to convert
        ' to a base 64 string
        Dim bytes As Byte() = New Byte(6) {}
        ' New Byte(6) sets upper bound 6, so seven elements, indexes 0 through 6.
        bytes(0) = &H0
        bytes(1) = &H78
        bytes(2) = &H1
        bytes(3) = &H6F
        bytes(4) = &H37
        bytes(5) = &HFF
        bytes(6) = &H2

        ' create a base 64 string from an array of bytes
        Dim base64 As String = Convert.ToBase64String(bytes)

        ' write to the console
        Console.WriteLine(base64)

        ' keep the console open
        Console.ReadLine()
    End Sub
End Module
