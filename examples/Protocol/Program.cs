using System;
using CommonComponent;

// Prints the messages of the TCP pair (086 server, 138 client).
class Program
{
    static void Main()
    {
        Console.WriteLine("Client: {0}, {1}", ClientMessages.RequestConnect, ClientMessages.Disconnect);
        Console.WriteLine("Server: {0}, {1}, {2}", ServerMessages.AcknowledgeOK, ServerMessages.AcknowledgeCancel, ServerMessages.Disconnect);
    }
}
