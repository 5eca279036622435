' Compares two files named on the command line by hashing each file's contents with the default
' hash algorithm and comparing the digests, then waits for Enter.
Option Strict On
Option Explicit On 

Imports System

Public Module FileCompare

#Region "Hauptprogramm"
    Public Sub Main(ByVal args() As String)
        ' Any other argument count skips hashing but still reaches the final ReadLine.
        If args.Length <> 2 Then
            Console.WriteLine("Falsche Anzahl von Argumenten.")
            Console.WriteLine("Geben Sie zwei Dateien an.")
        Else
            Console.WriteLine("Vergleiche " _
                & args(0) & " und " & args(1))

            ' Hash-Algorithmus erzeugen.
            Dim SHA1 As System.Security.Cryptography.HashAlgorithm = _
                System.Security.Cryptography.HashAlgorithm.Create()

            ' Zur besseren Übersicht neue Dateistreams anlegen.
            Dim File1Stream As System.IO.FileStream
            File1Stream = New System.IO.FileStream(args(0), _
                System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' ComputeHash reads the stream to its end and starts a fresh digest each call, so one
            ' algorithm instance serves both files.
            Dim HashValue1() As Byte = SHA1.ComputeHash(File1Stream)
            File1Stream.Close()

            Dim File2Stream As System.IO.FileStream
            File2Stream = New System.IO.FileStream(args(1), _
                System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim HashValue2() As Byte = SHA1.ComputeHash(File2Stream)
            File2Stream.Close()

            ' Hashwerte vergleichen.
            If BitConverter.ToString(HashValue1) = _
                BitConverter.ToString(HashValue2) Then
                Console.WriteLine("Dateien stimmen überein.")
            Else
                Console.WriteLine("Keine Übereinstimmung.")
            End If

        End If

        ' Konsolfenster offen halten.
        Console.ReadLine()
    End Sub
#End Region

End Module
