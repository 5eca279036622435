Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class WindowsApiTests
    ''' <summary>
    ''' The log file is read by the log-off and sound tests. Each deletes it first so that only its
    ''' own calls are compared; File.Delete does not fail if the file is absent.
    ''' </summary>
    Private ReadOnly Log As String = Environment.GetEnvironmentVariable("WINAPI_LOG")

    <Fact>
    Public Sub P004_GoesHomeBackAndForwardPastBothEnds()
        Dim f = Open("004", "Recipe192.exe", "Recipe_19_2.Form1")
        ' Single requires exactly one control whose type is named AxWebBrowser, and its Text is
        ' read as the current address.
        Dim page = f.Controls.Cast(Of Control).Single(Function(c) c.GetType().Name = "AxWebBrowser")
        Assert.Equal("http://www.example-homepage.example", page.Text)
        ' At the start there is no forward history, so Forward reports the last page. After Home,
        ' one Back returns silently to the start page and a second Back hits the first page.
        Assert.Equal({"Letzte Seite erreicht!"}, Click(f, "cmdForward"))
        Click(f, "cmdHome")
        Assert.NotEqual("http://www.example-homepage.example", page.Text)
        Assert.Empty(Click(f, "cmdBack"))
        Assert.Equal("http://www.example-homepage.example", page.Text)
        Assert.Equal({"Erste Seite erreicht!"}, Click(f, "cmdBack"))
        Assert.Empty(Click(f, "cmdForward"))
        Assert.Equal({"Letzte Seite erreicht!"}, Click(f, "cmdForward"))
        f.Close()
    End Sub

    <Fact>
    Public Sub P066_CopiesPersonThenRetrievesIt()
        Dim f = Open("066", "Recipe1016.exe", "Recipe_10_16.Form1")
        Click(f, "cmdSave")
        Assert.Equal({"Abgerufen: Bob Jones"}, Click(f, "cmdRetrieve"))
        f.Close()
    End Sub

    <Fact>
    Public Sub P007_CountsTwiceThenRemovesInstances()
        Const Prompt = "Drücken Sie Return für 10 Erhöhungen oder 'ende', um zu beenden" & vbLf
        ' One prompt appears per input line, so two Returns and "ende" produce three prompts after
        ' the two start messages.
        Assert.Equal("Indikatoren erstellt." & vbLf & "Sie können sie jetzt zum Leistungsmonitor hinzufügen." & vbLf & Prompt & Prompt & Prompt,
                     Run("007", vbLf & vbLf & "ende" & vbLf))
    End Sub

    <Fact>
    Public Sub P010_ShowsChosenFolder()
        Dim f = Open("010", "Recipe1015.exe", "Recipe_10_15.Form1")
        Dim home = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ChosenPath = home
        Assert.Equal({"Sie haben gewählt: " & home}, Click(f, "cmdTest"))
        f.Close()
    End Sub

    <Fact>
    Public Sub P163_FillsGridWithTheMachinesServices()
        Dim f = Open("163", "Recipe135.exe", "Recipe_13_5.Form1")
        ' BindingContext returns the binding manager for the grid's data source. Its Count is the
        ' row count, and Current is initially the first row.
        Dim rows = f.BindingContext(CType(Find(f, "gridServices"), DataGrid).DataSource)
        Assert.NotEqual(0, rows.Count)
        ' ServiceName is read through late binding and must match a script in /etc/init.d.
        Assert.True(File.Exists("/etc/init.d/" & CallByName(rows.Current, "ServiceName", CallType.Get)))
        f.Close()
    End Sub

    <Fact>
    Public Sub P038_RecordsLogOffRequest()
        File.Delete(Log)
        Run("038", "")
        Assert.Equal({"ExitWindowsEx: log-off of user " & Environment.UserName & " requested, flags 0"}, File.ReadAllLines(Log))
    End Sub

    <Fact>
    Public Sub P046_PlaysOnceLoopsAndStops()
        File.Delete(Log)
        Dim f = Open("046", "Recipe1014.exe", "Recipe_10_14.Form1")
        For Each b In {"cmdPlaySync", "cmdPlayAsync", "cmdPlayLoop", "cmdEndLoop"}
            Assert.Empty(Click(f, b))
        Next
        ' The flags are 0 for synchronous play, 0x1 for asynchronous play and 0x9 for asynchronous
        ' play with looping (0x1 + 0x8). The stop call passes NULL with 0x1.
        Assert.Equal({"sndPlaySoundA testsound.wav, flags 0", "sndPlaySoundA testsound.wav, flags 0x1",
                      "sndPlaySoundA testsound.wav, flags 0x9", "sndPlaySoundA NULL (stop), flags 0x1"}, File.ReadAllLines(Log))
        f.Close()
    End Sub
End Class
