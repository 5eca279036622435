Imports System.Threading
Imports System.ComponentModel

Public Class Form1

    ' Enthält die Threads
    Dim TaskThreads As New Hashtable()

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub cmdLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLookup.Click

        ' Erstellt neuen Thread, der dann gestartet wird
        Dim objWeatherLookup As New WeatherLookup(txtCity.Text)

        ' The handler is attached before the thread starts, so a lookup that finishes quickly
        ' still reports its result.
        AddHandler objWeatherLookup.WeatherLookupCompleted, AddressOf LookupCompleted

        Dim t As New Thread(AddressOf objWeatherLookup.Lookup)
        t.Start()

        ' The key is the lookup's Guid as a string; LookupCompleted removes the entry with the
        ' same string taken from e.TaskGuid, under the same lock.
        SyncLock TaskThreads
            TaskThreads.Add(objWeatherLookup.Guid.ToString(), t)
        End SyncLock

    End Sub

    Private Sub LookupCompleted(ByVal sender As System.Object, ByVal e As WeatherLookupCompletedEventArgs)

        Dim objControlTextUpdater As New ControlTextUpdater(txtResults)
        objControlTextUpdater.AddText(e.CityName & " ist: " & e.Temperature.ToString() & ControlChars.NewLine)

        ' Thread aus der Hashtable entfernen
        SyncLock TaskThreads
            ' Removal is done under the Hashtable's lock because several lookups can complete at
            ' the same time.
            TaskThreads.Remove(e.TaskGuid.ToString())
        End SyncLock

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

        ' alle Threads abbrechen, die noch am Laufen sind
        Dim enuTasks As IDictionaryEnumerator

        SyncLock TaskThreads
            enuTasks = TaskThreads.GetEnumerator()

            Do While enuTasks.MoveNext

                Dim aEntry As DictionaryEntry = enuTasks.Current
                Dim currentThread As Thread = aEntry.Value

                If currentThread.IsAlive Then
                    currentThread.Abort()
                End If

            Loop
        End SyncLock

    End Sub

    Private Sub tmrRefreshStatus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRefreshStatus.Tick

        ' Anzahl aktiver Threads ermitteln
        pnlStatus.Text = TaskThreads.Count.ToString() & " Task(s) in Verarbeitung."

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrRefreshStatus.Start()
    End Sub
End Class
