' Stands in for System.Management (WMI), which Mono leaves unimplemented: the members that the parts call.
' Class definitions are the table below; the instances of Win32_PrintJob are the jobs in CUPS's queues.
Namespace Global.System.Management
    Public Class PropertyData
        Public Name, Type As String, Value As Object
    End Class

    Public Class ManagementBaseObject
        Public ReadOnly Properties As New List(Of PropertyData)

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                ' A name not found in Properties makes Single throw an InvalidOperationException
                ' here, whereas System.Management throws a ManagementException.
                Return Properties.Single(Function(p) p.Name = propertyName).Value
            End Get
        End Property
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class MethodData
        Public Name, Origin As String, InParameters, OutParameters As ManagementBaseObject
    End Class

    Public Class ManagementClass
        ' Per class: method, declaring class, in-parameters, out-parameters (name:CIM type, "-" for none).
        Private Shared ReadOnly Definitions As New Dictionary(Of String, String()) From {
            {"Win32_Printer", {
                "SetPowerState CIM_LogicalDevice PowerState:UInt16,Time:DateTime ReturnValue:UInt32",
                "Reset CIM_LogicalDevice - ReturnValue:UInt32",
                "Pause Win32_Printer - ReturnValue:UInt32",
                "Resume Win32_Printer - ReturnValue:UInt32",
                "CancelAllJobs Win32_Printer - ReturnValue:UInt32",
                "AddPrinterConnection Win32_Printer Name:String ReturnValue:UInt32",
                "RenamePrinter Win32_Printer NewPrinterName:String ReturnValue:UInt32",
                "PrintTestPage Win32_Printer - ReturnValue:UInt32",
                "SetDefaultPrinter Win32_Printer - ReturnValue:UInt32",
                "GetSecurityDescriptor Win32_Printer - Descriptor:Object,ReturnValue:UInt32",
                "SetSecurityDescriptor Win32_Printer Descriptor:Object ReturnValue:UInt32"}}}

        Public ReadOnly Methods As New List(Of MethodData)

        Public Sub New(path As String)
            ' Only the exact path Win32_Printer is known, and any other path throws a
            ' KeyNotFoundException during construction. System.Management's ManagementClass binds
            ' to the class only on first use and reports an unknown class with a
            ' ManagementException.
            For Each method In Definitions(path)
                Dim f = method.Split(" "c)
                Methods.Add(New MethodData With {.Name = f(0), .Origin = f(1), .InParameters = Parameters(f(2)), .OutParameters = Parameters(f(3))})
            Next
        End Sub

        Private Shared Function Parameters(list As String) As ManagementBaseObject
            If list = "-" Then Return Nothing
            Dim o As New ManagementBaseObject()
            For Each p In list.Split(","c)
                o.Properties.Add(New PropertyData With {.Name = p.Split(":"c)(0), .Type = p.Split(":"c)(1)})
            Next
            Return o
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly Query As String

        Public Sub New(queryString As String)
            Query = queryString
        End Sub

        ' Answers "SELECT * FROM Win32_PrintJob" with a Get-Jobs request (&HA) to the CUPS scheduler. IPP groups: 1
        ' operation, 2 job; value tags: &H21 integer, &H23 enum, &H42 name, &H44 keyword, &H45 uri.
        Public Function [Get]() As ManagementObjectCollection
            ' Only the class after FROM is checked, and the select list is ignored, so every
            ' property comes back. A query with a WHERE clause does not end with the class name
            ' and is refused with NotSupportedException, whereas WMI returns just the selected
            ' properties of the matching instances.
            If Not Query.Trim().EndsWith("FROM Win32_PrintJob", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException(Query)
            Dim request = ippNewRequest(&HA)
            ippAddString(request, 1, &H45, "printer-uri", IntPtr.Zero, "ipp://localhost/")
            ippAddString(request, 1, &H42, "requesting-user-name", IntPtr.Zero, Environment.UserName)
            ippAddString(request, 1, &H44, "requested-attributes", IntPtr.Zero, "all")
            Dim response = cupsDoRequest(IntPtr.Zero, request, "/")
            Dim jobs As New List(Of Dictionary(Of String, Object)), job As Dictionary(Of String, Object) = Nothing
            Dim a = ippFirstAttribute(response)
            Do Until a = IntPtr.Zero
                If ippGetGroupTag(a) <> 2 Then
                    job = Nothing
                Else
                    If job Is Nothing Then job = New Dictionary(Of String, Object) : jobs.Add(job)
                    Dim tag = ippGetValueTag(a)
                    job(Runtime.InteropServices.Marshal.PtrToStringAnsi(ippGetName(a))) = If(tag = &H21 OrElse tag = &H23,
                        CObj(ippGetInteger(a, 0)), Runtime.InteropServices.Marshal.PtrToStringAnsi(ippGetString(a, 0, IntPtr.Zero)))
                End If
                a = ippNextAttribute(response)
            Loop
            ippDelete(response)
            Dim all As New ManagementObjectCollection()
            all.AddRange(jobs.Select(AddressOf PrintJob))
            Return all
        End Function

        ' Win32_PrintJob's properties from a job's IPP attributes; job-state 3..9 gives JobStatus and StatusMask.
        Private Shared Function PrintJob(job As Dictionary(Of String, Object)) As ManagementObject
            Dim v = Function(key As String) If(job.ContainsKey(key), job(key), Nothing)
            Dim name = CStr(v("job-printer-uri")).Split("/"c).Last() & ", " & v("job-id")
            Dim state = CInt(v("job-state"))
            Dim o As New ManagementObject()
            For Each p In New Dictionary(Of String, Object) From {
                    {"Caption", name}, {"DataType", v("document-format")}, {"Description", name}, {"Document", v("job-name")},
                    {"DriverName", Nothing}, {"ElapsedTime", Nothing}, {"HostPrintQueue", "\\" & Environment.MachineName},
                    {"InstallDate", Nothing}, {"JobId", CUInt(v("job-id"))},
                    {"JobStatus", {"", "Paused", "Printing", "Paused", "Deleted", "Error", "Printed"}(state - 3)},
                    {"Name", name}, {"Notify", v("job-originating-user-name")}, {"Owner", v("job-originating-user-name")},
                    {"PagesPrinted", CUInt(v("job-impressions-completed"))}, {"Parameters", Nothing}, {"PrintProcessor", Nothing},
                    {"Priority", CUInt(v("job-priority"))}, {"Size", CUInt(v("job-k-octets")) * 1024UI},
                    {"StartTime", Nothing}, {"Status", If(state = 8, "Error", "OK")},
                    {"StatusMask", {0UI, 1UI, 16UI, 1UI, 256UI, 2UI, 128UI}(state - 3)},
                    {"TimeSubmitted", Dmtf(v("time-at-creation"))}, {"TotalPages", CUInt(If(v("job-impressions"), 0))},
                    {"UntilTime", Nothing}}
                o.Properties.Add(New PropertyData With {.Name = p.Key, .Value = p.Value})
            Next
            Return o
        End Function

        ' A WMI date and time (yyyymmddHHMMSS.mmmmmmsUUU, local time) from seconds since 1970.
        Private Shared Function Dmtf(seconds As Object) As String
            Dim t = DateTimeOffset.FromUnixTimeSeconds(CLng(seconds)).ToLocalTime()
            Return t.ToString("yyyyMMddHHmmss.ffffff") & If(t.Offset < TimeSpan.Zero, "-", "+") & Math.Abs(CInt(t.Offset.TotalMinutes)).ToString("000")
        End Function

        Private Declare Function ippNewRequest Lib "libcups.so.2" (op As Integer) As IntPtr
        Private Declare Function ippAddString Lib "libcups.so.2" (ipp As IntPtr, group As Integer, valueTag As Integer, name As String, language As IntPtr, value As String) As IntPtr
        Private Declare Function cupsDoRequest Lib "libcups.so.2" (http As IntPtr, request As IntPtr, resource As String) As IntPtr
        Private Declare Function ippFirstAttribute Lib "libcups.so.2" (ipp As IntPtr) As IntPtr
        Private Declare Function ippNextAttribute Lib "libcups.so.2" (ipp As IntPtr) As IntPtr
        Private Declare Function ippGetGroupTag Lib "libcups.so.2" (attr As IntPtr) As Integer
        Private Declare Function ippGetValueTag Lib "libcups.so.2" (attr As IntPtr) As Integer
        Private Declare Function ippGetName Lib "libcups.so.2" (attr As IntPtr) As IntPtr
        Private Declare Function ippGetInteger Lib "libcups.so.2" (attr As IntPtr, element As Integer) As Integer
        Private Declare Function ippGetString Lib "libcups.so.2" (attr As IntPtr, element As Integer, language As IntPtr) As IntPtr
        Private Declare Sub ippDelete Lib "libcups.so.2" (ipp As IntPtr)
    End Class
End Namespace
