' Lists each print job that WMI reports by querying Win32_PrintJob, writes every job's properties
' to the console as label-value lines, then waits for Enter before exiting.
Imports System.Management

Public Module PrintQueueTest

    Public Sub Main()

        Dim objItems As ManagementObjectCollection, objItem As ManagementObject
        Dim objManClass As ManagementObjectSearcher
        Dim strQuery As String
        strQuery = "SELECT * FROM Win32_PrintJob"
        objManClass = New ManagementObjectSearcher(strQuery)
        ' Get runs the query and returns the collection; with no queued jobs the loop writes
        ' nothing and the program goes straight to waiting for input.
        objItems = objManClass.Get()

        For Each objItem In objItems

            ' The & operator turns a Nothing property value into an empty string, so an absent
            ' value prints as just its label.
            Console.WriteLine("Caption: " & objItem("Caption"))
            Console.WriteLine("DataType: " & objItem("DataType"))
            Console.WriteLine("Description: " & objItem("Description"))
            Console.WriteLine("Document: " & objItem("Document"))
            Console.WriteLine("DriverName: " & objItem("DriverName"))
            Console.WriteLine("ElapsedTime: " & objItem("ElapsedTime"))
            Console.WriteLine("HostPrintQueue: " & objItem("HostPrintQueue"))
            Console.WriteLine("InstallDate: " & objItem("InstallDate"))
            ' On this and the other lines that call ToString, a Nothing value would throw
            ' NullReferenceException instead of printing empty.
            Console.WriteLine("JobId: " & objItem("JobId").ToString())
            Console.WriteLine("JobStatus: " & objItem("JobStatus"))
            Console.WriteLine("Name: " & objItem("Name"))
            Console.WriteLine("Notify: " & objItem("Notify"))
            Console.WriteLine("Owner: " & objItem("Owner"))
            Console.WriteLine("PagesPrinted: " & objItem("PagesPrinted").ToString())
            Console.WriteLine("Parameters: " & objItem("Parameters"))
            Console.WriteLine("PrintProcessor: " & objItem("PrintProcessor"))
            Console.WriteLine("Priority: " & objItem("Priority").ToString())
            Console.WriteLine("Size: " & objItem("Size").ToString())
            Console.WriteLine("StartTime: " & objItem("StartTime"))
            Console.WriteLine("Status: " & objItem("Status"))
            Console.WriteLine("StatusMask: " & objItem("StatusMask").ToString())
            Console.WriteLine("TimeSubmitted: " & objItem("TimeSubmitted"))
            Console.WriteLine("TotalPages: " & objItem("TotalPages").ToString())
            Console.WriteLine("UntilTime: " & objItem("UntilTime"))
        Next
        ' Keeps the console window open until Enter is pressed.
        Console.ReadLine()
    End Sub

End Module
