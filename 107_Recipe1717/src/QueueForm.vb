Imports System.Messaging
Partial Public Class QueueForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New QueueForm())
    End Sub

    Private QueuePath As String = ".\Private$\OrderQueue"

    Private Queue As MessageQueue

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Create throws if the queue already exists, so existence is checked first.
        If MessageQueue.Exists(QueuePath) Then
            ' Bind to the existing message queue.
            Queue = New MessageQueue(QueuePath)
        Else
            ' Create a new message queue.
            Queue = MessageQueue.Create(QueuePath)
        End If

        ' Assign a formatter.
        Queue.Formatter = New XmlMessageFormatter()
    End Sub

#Region "PROGRAM SELECTION - SEND"

    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click

        ' Create an order message.
        Dim OrderingInfo As New OrderMessage()
        ' A new GUID per click keeps each order code unique.
        OrderingInfo.OrderCode = System.Guid.NewGuid().ToString()
        OrderingInfo.ClientName = "Test Client"

        ' Create a wrapper for the object, using default formatter.
        Dim OrderMsgWrapper As New Message(OrderingInfo)

        ' Add a meaningful identifier for recipients.
        OrderMsgWrapper.Label = "Test-Bestellung"

        ' Send the message to the queue.
        Queue.Send(OrderMsgWrapper)

    End Sub

#End Region

#Region "PROGRAM SELECTION - RECEIVE"

    Private Sub cmdReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReceive.Click

        ' Set a formatter that will recognize the OrderMessage type.
        Me.Cursor = Cursors.WaitCursor
        Dim ExpectedType() As Type = {GetType(OrderMessage)}
        ' The formatter set on load lists no target types, so it cannot turn the XML body back
        ' into an OrderMessage; naming the type here makes Body deserialize to it.
        Queue.Formatter = New XmlMessageFormatter(ExpectedType)

        ' Receive the message from the queue.
        Try

            ' Quickly receive a message if it's there.
            Dim OrderMsgWrapper As Message = Queue.Receive(TimeSpan.FromSeconds(2))

            ' Do we have what we think?
            If TypeOf OrderMsgWrapper.Body Is OrderMessage Then

                ' Cast to expected type and print a result.
                Dim OrderInfo As OrderMessage = CType(OrderMsgWrapper.Body, OrderMessage)
                MessageBox.Show("Bestellung erhalten: " & OrderInfo.OrderCode)

            End If

        Catch ex As MessageQueueException
            ' Receive throws MessageQueueException when nothing arrives within two seconds; other
            ' queue errors land here too and show the same text.
            MessageBox.Show("Keine Meldungen.")

        End Try
        Me.Cursor = Cursors.Default

    End Sub

#End Region

End Class
