Imports System.IO
Imports System.Messaging

Public Module GetQueues

    ' This example demonstrates how to get a list of queues and their content.

    Public Sub Main()

        ' Get a list of queues on the local computer.
        Dim arrQueues() As MessageQueue = MessageQueue.GetPrivateQueuesByMachine(".")

        ' Create a message queue object that can be used to hold the message.
        Dim Message As Message
        Dim arrMessages() As Message

        For Each MessageQueue As MessageQueue In arrQueues
            Console.WriteLine("Name: " & MessageQueue.QueueName)
            Console.WriteLine("Pfad: " & MessageQueue.Path)
            Console.WriteLine("Enthält:")

            ' Access all nontransactional messages in the queue.
            arrMessages = MessageQueue.GetAllMessages()
            ' GetAllMessages returns a snapshot copy, so listing leaves every message in the
            ' queue, and messages arriving later are not shown.
            For Each Message In arrMessages
                Console.WriteLine(Message.Id.ToString())
                Console.WriteLine(New StreamReader(Message.BodyStream).ReadToEnd())
            Next

            Console.WriteLine()

        Next

        ' Waits for Enter so the console window stays open after the listing.
        Console.ReadLine()

    End Sub

End Module
