' Round-trips a sample string through UTF-8: encodes it to bytes, prints the byte count, then
' decodes and prints it.
Imports System.Text
Public Module StringTest
    Public Sub Main()
        Dim Text As String = "Sample text."
        Dim ByteArray() As Byte
        Dim Enco As New UTF8Encoding
        ByteArray = Enco.GetBytes(Text)
        ' Every character is ASCII and takes one byte in UTF-8, so this prints 12.
        Console.WriteLine("Anzahl der kodierten Bytes: " + ByteArray.Length.ToString)
        Text = Nothing
        Text = Enco.GetString(ByteArray)
        Console.WriteLine(Text)
        Console.ReadLine()
    End Sub
End Module
