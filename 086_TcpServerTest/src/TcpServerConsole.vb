' Listens on port 8000 and hands each accepted connection to its own ClientHandler on a background
' thread, so the accept loop never waits for a client.
Imports System.Net.Sockets
Imports System.Threading

Public Module TcpServerConsole

    Sub Main()

        Dim listener As New TcpListener(8000)
        Dim Client As TcpClient
        Dim Id As Integer
        Dim SingleClient As ClientHandler

        Console.WriteLine("Server: Initialisiere Anschluss.")
        listener.Start()
        Console.WriteLine("Server: Höre eingehende Verbindungsanforderungen ab...")

        While (True)
            Try
                Client = listener.AcceptTcpClient()
                Console.WriteLine("Server: Verbindung akzeptiert.")
                ' Clients are numbered from 1 in accept order, so the first one is labelled
                ' "Client 1".
                Id = Id + 1
                SingleClient = New ClientHandler(Client, "Client " + Id.ToString())
                Dim SingleClientThread As New Thread(AddressOf SingleClient.Start)
                SingleClientThread.IsBackground = True
                SingleClientThread.Start()
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
            End Try
        End While

    End Sub

End Module
