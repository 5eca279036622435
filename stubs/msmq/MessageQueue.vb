' Stands in for MessageQueue.GetPrivateQueuesByMachine and GetAllMessages, which Mono's System.Messaging leaves
' unimplemented: the private queues are those the RabbitMQ broker holds; the messages are read without being taken.
Public Class MessageQueue
    Inherits System.Messaging.MessageQueue

    Public Sub New(path As String)
        MyBase.New(path)
    End Sub

    Public Shared Shadows Function GetPrivateQueuesByMachine(machineName As String) As MessageQueue()
        Dim ctl As New ProcessStartInfo("rabbitmqctl", "-q list_queues --no-table-headers name") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Dim names = Process.Start(ctl).StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Return (From name In names Where name.StartsWith("private$\", StringComparison.OrdinalIgnoreCase)
                Order By name Select New MessageQueue(machineName & "\" & name)).ToArray()
    End Function

    ' Unacknowledged deliveries go back to the broker when the enumerator closes; each body stream is rewound, as
    ' Mono's provider leaves it at its end.
    Public Shadows Function GetAllMessages() As System.Messaging.Message()
        Dim all As New List(Of System.Messaging.Message)
        Using cursor = GetMessageEnumerator()
            While cursor.MoveNext()
                all.Add(cursor.Current)
                all.Last().BodyStream.Position = 0
            End While
        End Using
        Return all.ToArray()
    End Function
End Class
