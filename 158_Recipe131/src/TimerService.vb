Imports System.ServiceProcess
Imports System.Timers
Imports System.IO

Public Class TimerService
    Inherits System.ServiceProcess.ServiceBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitComponent() call

    End Sub

    'TimerService overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' The main entry point for the process
    <MTAThread()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ServicesToRun = New System.ServiceProcess.ServiceBase() {New TimerService}

        ' Run blocks until the listed services stop; this process hosts only TimerService.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer. 
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Me.ServiceName = "TimerServiceTest"
    End Sub

    ' Starts the timer when the service starts.
    Dim WithEvents ServiceTimer As New System.Timers.Timer(10000)
    ''' <summary>
    ''' The timer's interval is 10000 ms, so the first Elapsed comes ten seconds after start, not at
    ''' once.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        ServiceTimer.Start()
    End Sub

    Protected Overrides Sub OnStop()
        ServiceTimer.Stop()
    End Sub

    Dim Counter As Integer
    Private Sub DoWork(ByVal sender As Object, ByVal e As ElapsedEventArgs) Handles ServiceTimer.Elapsed
        ' OnStop does not reset Counter, so a restart in the same process goes on from the last
        ' value.
        Counter += 1

        Debug.WriteLine("Wiederholung #" & Counter.ToString)
        Try
            ' FileMode.Create truncates the file, so it holds only the latest line, e.g. "Test
            ' #3".
            Dim s As New FileStream("c:\ServiceTest.txt", FileMode.Create)
            Dim FileWriter As New StreamWriter(s)
            FileWriter.Write("Test #" & Counter.ToString)
            FileWriter.Flush()
            s.Close()
        Catch ex As Exception
            Debug.WriteLine(ex.ToString)
        End Try

    End Sub
End Class
