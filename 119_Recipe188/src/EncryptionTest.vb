' Encrypts a string and an integer into memory, then rewinds and decrypts them with the same key,
' printing both values.
Imports System.IO
Imports System.Security.Cryptography

Public Module EncryptionTest
    Public Sub Main()
        Dim i As Integer = 28
        Dim Name As String = "Joe Tester"

        Dim mStream As New System.IO.MemoryStream()
        ' The encryptor and decryptor both come from this one instance, so they share its
        ' generated key and IV.
        Dim rijndael As RijndaelManaged = New RijndaelManaged()

        Dim cStream As CryptoStream = New CryptoStream(mStream, _
            rijndael.CreateEncryptor(), CryptoStreamMode.Write)

        Dim binWriter As New BinaryWriter(cStream)

        binWriter.Write(Name)
        binWriter.Write(i)

        ' Writes the padded last block; otherwise the buffered trailing bytes never reach the
        ' stream, and decryption fails.
        cStream.FlushFinalBlock()

        mStream.Position = 0

        cStream = New CryptoStream(mStream, rijndael.CreateDecryptor(), _
            CryptoStreamMode.Read)

        Dim binReader As New BinaryReader(cStream)


        ' Reads back in the order written: the length-prefixed string, then the 4-byte integer.
        Console.WriteLine(binReader.ReadString())
        Console.WriteLine(binReader.ReadInt32())
        Console.ReadLine()
    End Sub

End Module
