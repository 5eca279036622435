' Saves a string and a Single to data.bin, then reopens the file and reads them back in the order
' written.
Imports System.IO

Public Module BinaryReadWrite
    Sub Main()
        Dim value As String = "Sample Value"
        Dim data As Single = 88.21 
        ' Open the file.

        Dim fs As New FileStream("data.bin", FileMode.Create)
        Dim w As New BinaryWriter(fs)

        ' Write the data.

        w.Write(value)
        w.Write(data)

        w.Close()

        ' Read the data.

        fs = New FileStream("data.bin", FileMode.Open)
        Dim r As New BinaryReader(fs)

        Console.WriteLine("Retrieved:")
        ' ReadString uses the length prefix that Write added, which leaves the stream positioned
        ' at the Single.
        Console.WriteLine(r.ReadString())
        Console.WriteLine(r.ReadSingle())

        r.Close()

        Console.ReadLine()
    End Sub

End Module
