' A console UDP chat: a background thread listens on port 8800 and prints each received datagram
' as UTF-8 text, while the main thread sends each typed line to the entered IP on port 8800. An
' empty line ends the program. LocalPort is shared between the threads.
Imports System
Imports System.Text
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets

Public Module UdpTest
  Dim LocalPort As Integer

  Sub Main()
    ' Verbindungsdaten holen
    Console.WriteLine("Verbinden mit IP: ")
    Dim RemoteIP As String = Console.ReadLine()
    Dim RemotePort As Integer = 8800
    Dim ep As IPEndPoint = New IPEndPoint(IPAddress.Parse(RemoteIP), RemotePort)

    ' Must be set before the listener thread starts, because ReceiveData reads it when binding.
    LocalPort = 8800
    ' Lauscher erstellen
    Dim newThread As Thread = New Thread(New ThreadStart(AddressOf ReceiveData))
    ' Background, so the endless receive loop does not keep the process alive after Main returns.
    newThread.IsBackground = True
    newThread.Start()

    Dim client As UdpClient = New UdpClient()
    Try
      Dim line As String
      Do
        line = Console.ReadLine()
        ' An empty line is not sent and also ends the loop.
        If line <> "" Then
          ' Paket senden
          Dim sendBytes As Byte() = Encoding.UTF8.GetBytes(line)
          client.Send(sendBytes, sendBytes.Length, ep)
        End If
      Loop Until line = ""
    Catch e As Exception
      Console.WriteLine(e.ToString())
    End Try
  End Sub

  Private Sub ReceiveData()
    ' Empfangs-UdpClient
    Dim listener As UdpClient = New UdpClient(LocalPort)
    While True
      Try
        ' Blocks until a datagram arrives, and the sender's endpoint is not kept.
        Dim receiveBytes As Byte() = listener.Receive(Nothing)
        Dim receivedText As String = Encoding.UTF8.GetString(receiveBytes)

        ' Daten interpretieren
        Console.WriteLine(">> " & receivedText)
      Catch e As Exception
        Console.WriteLine(e.ToString())
      End Try
    End While
  End Sub

End Module
