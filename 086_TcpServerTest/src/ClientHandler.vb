' Serves one accepted connection: it reads a length-prefixed string and, only if it is "Hallo",
' answers "OK", drains messages until "Bye" and replies "Bye". Reader and writer share the
' client's NetworkStream, so the peer must use the BinaryReader/BinaryWriter string format.
Imports System.Net.Sockets
Imports System.IO
Public Class ClientHandler

    Dim Client As TcpClient
    Dim ID As String

    Public Sub New(ByVal client As TcpClient, ByVal ID As String)

        Me.Client = client
        Me.ID = ID

    End Sub

    Public Sub Start()

        Dim ClientStream As NetworkStream = Client.GetStream()
        Dim ClientWriter As New BinaryWriter(ClientStream)
        Dim ClientReader As New BinaryReader(ClientStream)

        Try
            If ClientReader.ReadString = "Hallo" Then
                ClientWriter.Write("OK")
                Console.WriteLine(ID & ": Verbindung beendet.")
                ' Every message before "Bye" is read and discarded; a client that leaves first
                ' ends the read with an IOException.
                Do
                Loop While ClientReader.ReadString <> "Bye"
                Console.WriteLine(ID & ": Verbindungstrennungsanforderung empfangen.")
                ClientWriter.Write("Bye")
            Else
                Console.WriteLine(ID & ": Verbindung konnte nicht beendet werden.")
            End If
        Catch ex As IOException
            Console.WriteLine(ID & ": " & ex.Message)
        End Try

        ' Reached after success, after a wrong greeting or after a caught IOException, so the
        ' connection is closed in each case.
        Client.Close()
        Console.WriteLine(ID & ": Client-Verbindung geschlossen.")

    End Sub

End Class
