Imports System.IO
Public Module BinaryConversion

    Public Sub Main()
        Dim s As New MemoryStream()
        Dim w As New BinaryWriter(s)
        Dim i As Integer = 100
        Dim t As String = "Sample Text"
        w.Write(i)
        w.Write(t)
        'Store Data
        Dim b() As Byte = s.ToArray()

        'Clear vars
        i = 0
        ' Clearing the variables shows that the printed values come from the stored bytes.
        t = ""

        'Close Writer
        w.Close()

        'Load Data In To Memory
        s = New MemoryStream(b)
        ' Reads must follow the write order: the four Int32 bytes first, then the length-prefixed
        ' string.
        Dim r As New BinaryReader(s)


        'Read Data 
        i = r.ReadInt32()
        t = r.ReadString()
        Console.WriteLine(i)
        Console.WriteLine(t)
        Console.ReadLine()
    End Sub

End Module
