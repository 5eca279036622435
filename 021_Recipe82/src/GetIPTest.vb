' Prints the local host name and its first resolved IP address, then waits for Enter.
Imports System.Net

Public Module GetIPTest

    Sub Main()

        Dim strHost As String = System.Net.Dns.GetHostName()
        ' Only the first resolved address is shown; an empty address list would throw.
        Dim strIPAddress As String = System.Net.Dns.GetHostByName(strHost).AddressList(0).ToString()
        Console.WriteLine("Host-Name:" & strHost)
        Console.WriteLine("IP-Adresse:" & strIPAddress)
        Console.ReadLine()

    End Sub

End Module
