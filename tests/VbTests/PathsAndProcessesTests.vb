Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Parts on the stand-in drive C:, the profile folders, the service, the event log and processes.
Public Class PathsAndProcessesTests
    ''' <summary>
    ''' This is the folder the parts see as drive C:. It is used to build expected paths and to
    ''' remove files written there.
    ''' </summary>
    Private ReadOnly Drive As String = Path.Combine(Root, "stubs", "drive", "c")

    <Fact>
    Public Sub P015_TreeOfDriveCListsTheFilesOfTheSelectedFolder()
        Dim f = Open("015", "Recipe59.exe", "Recipe_5_9.Form1")
        Dim tree = CType(Find(f, "treeFiles"), TreeView)
        Dim folders = tree.Nodes(0).Nodes.Cast(Of TreeNode)()
        Dim docs = folders.First(Function(n) n.Text = "Dokumente und Einstellungen")
        ' Expanding the node makes the form fill in its subfolders, which are checked before
        ' another folder is selected.
        docs.Expand()
        Assert.Contains("Benutzer", docs.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        tree.SelectedNode = folders.First(Function(n) n.Text = "temp")
        Dim files = CType(Find(f, "lstFiles"), ListBox).Items.Cast(Of Object)().Select(Function(i) Path.GetFileName(i.ToString()))
        ' The paths are cut to file names and sorted, so neither the form's order nor the full
        ' path matters.
        Assert.Equal({"bericht.txt", "liste.txt", "Modul1.vb", "Modul2.vb"}, files.OrderBy(Function(n) n))
        f.Close()
    End Sub

    <Fact>
    Public Sub P043_RelativePathFollowsTheChangeToDriveC()
        Assert.Contains("Der relative Pfad myfile.txt wird automatisch zu " & Path.Combine(Drive, "myfile.txt"), Run("043", ""))
    End Sub

    <Fact>
    Public Sub P057_ListsTheFilesOfDriveCByName()
        Assert.Contains(String.Join(vbLf, "Eine alphabetische Dateiliste:", "Autoexec.bat", "boot.ini", "Config.sys"), Run("057", ""))
    End Sub

    <Fact>
    Public Sub P088_ListsNameAndSizeOfTheTextFilesInTemp()
        Dim output = Run("088", "")
        ' Gr.+e matches the size label however its umlaut is encoded. liste.txt must report a size
        ' of 20.
        Assert.Matches("Name: liste\.txt  Gr.+e: 20", output)
        ' Only text files may be listed, so the .vb modules in the same folder must not appear.
        Assert.DoesNotContain(".vb", output)
    End Sub

    <Fact>
    Public Sub P155_CombinesTheFileNameWithTemp()
        ' Either slash is accepted after c:\Temp, because combining paths on this platform may
        ' insert /.
        Assert.Matches("^c:\\Temp[\\/]myfile\.txt$", Run("155", "").Trim())
    End Sub

    <Fact>
    Public Sub P166_SortedListOfTheFilesOfDriveC()
        Assert.StartsWith(String.Join(vbLf, "Autoexec.bat", "boot.ini", "Config.sys"), Run("166", ""))
    End Sub

    <Fact>
    Public Sub P151_ListsDesktopFilesAndProgramGroups()
        Dim output = Run("151", "")
        Assert.Contains("desktop:" & vbLf & "Notizen.txt" & vbLf & "Startseite.url", output)
        Assert.Contains("Spiele", output.Substring(output.IndexOf("Programs menu:")))
    End Sub

    <Fact>
    Public Sub P158_ServiceWritesTwoTicksInTwentySeconds()
        Dim bin = BinFolder("158"), lock = Path.Combine(Root, "stubs", "state", "TimerServiceTest.lock")
        ' mono-service runs the service in the background and writes its process id to the lock
        ' file. The Finally reads that id to kill it.
        Process.Start("mono-service", "-d:" & bin & " -l:" & lock & " " & Path.Combine(bin, "Recipe131.exe")).WaitForExit()
        Try
            ' Waiting 25 seconds allows two ticks with a margin. The file must hold only the
            ' second tick's text, so each tick replaces it.
            Threading.Thread.Sleep(25000)
            Assert.Equal("Test #2", File.ReadAllText(Path.Combine(Drive, "ServiceTest.txt")))
        Finally
            Process.Start("kill", File.ReadAllText(lock)).WaitForExit()
            File.Delete(Path.Combine(Drive, "ServiceTest.txt"))
        End Try
    End Sub

    <Fact>
    Public Sub P083_WritesAndListsAnEntryOfMyNewLog()
        Assert.Contains("Nachricht: Dies ist eine Testnachricht." & vbLf & "Geschrieben von: MyApp1", Run("083", ""))
    End Sub

    <Fact>
    Public Sub P074_ClosesExcel()
        Dim excel As New ProcessStartInfo(Path.Combine(Root, "stubs", "excel", "start")) With {.UseShellExecute = False}
        excel.EnvironmentVariables("state") = Path.Combine(Root, "stubs", "state")
        Process.Start(excel).WaitForExit()
        ' The loop waits without a time limit until the started process shows up by name, since
        ' the start script may return before it runs.
        Do Until Process.GetProcessesByName("excel").Any() : Threading.Thread.Sleep(100) : Loop
        Dim output = Run("074", "")
        Assert.Contains("Die Anwendung wurde normal beendet.", output)
        Assert.DoesNotContain("erzwungen", output)
        ' The part must end the process normally, not by force, and no process of that name may
        ' remain.
        Assert.Empty(Process.GetProcessesByName("excel"))
    End Sub

    <Fact>
    Public Sub P109_SecondInstanceIsToldToEnd()
        Using first = Start("109")
            ' The first instance's first line says it keeps running. While it runs, a second run
            ' must be told to end.
            Assert.StartsWith("Diese Instanz kann weiterhin", first.StandardOutput.ReadLine())
            Assert.Contains("Diese Instanz wird beendet.", Run("109", ""))
            ' The first instance's input is closed and the test waits for it to exit before
            ' disposing it.
            first.StandardInput.Close()
            first.WaitForExit()
        End Using
    End Sub
End Class
