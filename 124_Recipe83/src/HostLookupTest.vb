' Resolves a fixed host name through DNS and prints each returned address's family and text form.
Imports System.Net

Public Module HostLookupTest
    Public Sub Main()
        Dim listIP As IPAddress(), item As IPAddress

        listIP = Dns.GetHostByName("www.yahoo.com").AddressList
        For Each item In listIP
            Console.WriteLine(item.AddressFamily.ToString())
            Console.WriteLine(item.ToString())
        Next
        ' Keeps the console open until Enter is pressed.
        Console.ReadLine()
    End Sub
End Module
