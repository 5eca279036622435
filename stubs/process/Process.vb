' Stands in for System.Diagnostics.Process in 074: under Mono, WaitForExit(milliseconds) returns at once for a process
' that the program did not start. Here it waits until the process has ended or the time is up and says which; the
' other members hand on to Mono's Process.
Public Class Process
    Private ReadOnly process As System.Diagnostics.Process

    Private Sub New(process As System.Diagnostics.Process)
        Me.process = process
    End Sub

    Public Shared Function GetProcessesByName(processName As String) As Process()
        Return Array.ConvertAll(System.Diagnostics.Process.GetProcessesByName(processName), Function(p) New Process(p))
    End Function

    Public Function CloseMainWindow() As Boolean
        Return process.CloseMainWindow()
    End Function

    Public Function WaitForExit(milliseconds As Integer) As Boolean
        Dim watch = System.Diagnostics.Stopwatch.StartNew()
        Do Until process.HasExited OrElse watch.ElapsedMilliseconds >= milliseconds
            Threading.Thread.Sleep(50)
        Loop
        Return process.HasExited
    End Function

    Public ReadOnly Property HasExited As Boolean
        Get
            Return process.HasExited
        End Get
    End Property

    Public Sub Kill()
        process.Kill()
    End Sub
End Class
