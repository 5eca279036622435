Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports Xunit

' The GalvaTia site, started by stubs/start, and the programs and proxies that call it.
Public Class WebSiteTests
    Const Site As String = "http://localhost/GalvaTiaWebServices/"

    ''' <summary>
    ''' The instance is returned as Object, so callers reach members such as Credentials, Login or
    ''' DoSomething through late binding.
    ''' </summary>
    Private Shared Function Proxy(part As String, file As String, type As String) As Object
        Return PartRunner.Program(part, file).CreateInstance(type)
    End Function

    <Fact>
    Public Sub P030_TypedCredentialsShowTheUser()
        Dim f = Open("030", "Recipe166.exe", "Recipe16_6.Form1")
        Find(f, "txtUser").Text = "tester"
        Find(f, "txtPassword").Text = "geheim"
        Assert.Equal({"Benutzer: tester"}, Click(f, "cmdAuthenticateCustom"))
        Find(f, "txtPassword").Text = "falsch"
        ' A wrong password and no credentials at all must both yield the same single line, and
        ' that line must not name a user.
        Dim wrong = Click(f, "cmdAuthenticateCustom")
        Dim anonymous = Click(f, "cmdNoAuthenticate")
        f.Close()
        Assert.Single(wrong)
        Assert.DoesNotContain("Benutzer", wrong(0))
        Assert.Equal(wrong, anonymous)
    End Sub

    <Fact>
    Public Sub P030_GetCurrentUserNamesTheServiceAccount()
        Dim p = Proxy("030", "Recipe166.exe", "Recipe16_6.localhost.AuthenticationTest")
        p.Credentials = New NetworkCredential("tester", "geheim")
        ' The expected name is the account the test process runs under, not the supplied "tester"
        ' credential.
        Assert.Equal(Environment.UserName, p.GetCurrentUser())
    End Sub

    <Fact>
    Public Sub P071_UploadedFileLandsInTheUploadFolder()
        ' The GUID keeps runs from colliding in the upload folder. The tick count makes each run's
        ' content differ, so a copy stored by an earlier run cannot match.
        Dim file As String = Path.Combine(Path.GetTempPath(), "Upload-" & Guid.NewGuid().ToString() & ".txt")
        System.IO.File.WriteAllText(file, "Eigene Daten " & Date.Now.Ticks)
        Dim f = Open("071", "Recipe168.exe", "Recipe16_8.Form1")
        ChosenPath = file
        Assert.Equal({"Upload complete."}, Click(f, "cmdUpload"))
        f.Close()
        Dim stored As String = Path.Combine(Root, "stubs", "state", "galvatia", "GalvaTiaWebServices", "Upload", Path.GetFileName(file))
        Assert.Equal(System.IO.File.ReadAllText(file), System.IO.File.ReadAllText(stored))
        ' a file that may only be read
        System.IO.File.AppendAllText(file, " schreibgeschützt")
        ' The appended text changes the content and the immutable flag then blocks writing, so the
        ' second comparison shows that uploading a read-only file still replaced the stored copy.
        Process.Start("chattr", "+i " & file).WaitForExit()
        Try
            f = Open("071", "Recipe168.exe", "Recipe16_8.Form1")
            ChosenPath = file
            Assert.Equal({"Upload complete."}, Click(f, "cmdUpload"))
            f.Close()
        Finally
            ' The flag is cleared in Finally so the temporary file can be changed or removed again
            ' even if the upload fails.
            Process.Start("chattr", "-i " & file).WaitForExit()
        End Try
        Assert.Equal(System.IO.File.ReadAllText(file), System.IO.File.ReadAllText(stored))
    End Sub

    <Fact>
    Public Sub P144_LoginWithTestPasswordAuthenticates()
        Dim f = Open("144", "Recipe169.exe", "Recipe_16_9.Form1")
        Assert.Equal({"Login-Ergebnis: True", "DoSomething-Ergebnis: Erfolgreiche Authentifizierung"}, Click(f, "cmdSuccessful"))
        Assert.Equal({"Login-Ergebnis: False", "DoSomething-Ergebnis: Fehlgeschlagene Authentifizierung"}, Click(f, "cmdFail"))
        f.Close()
    End Sub

    <Fact>
    Public Sub P034_LogoutDropsTheTicket()
        Dim p = Proxy("144", "Recipe169.exe", "Recipe_16_9.localhost.TicketTest")
        ' Login fails for another user with the same password and succeeds for "Me". The ticket it
        ' sets in the header is saved for reuse after logout.
        Assert.False(p.Login("Jemand", "test"))
        Assert.True(p.Login("Me", "test"))
        Dim ticket = p.TicketHeaderValue.Ticket
        p.Logout()
        ' Restoring the old ticket shows that Logout invalidates it on the server, rather than
        ' just clearing the header.
        p.TicketHeaderValue.Ticket = ticket
        Assert.Equal("Fehlgeschlagene Authentifizierung", p.DoSomething())
    End Sub

    <Fact>
    Public Sub P049_PageShowsTheUserControlText()
        Dim html As String = New WebClient().DownloadString(Site & "Recipe15-13.aspx")
        ' \s* permits whitespace between the panel div and the span, and [^>]* permits any span
        ' attributes.
        Assert.Matches("<div id=""pnl"">\s*<span [^>]*>Ein dynamisches Benutzersteuerelement!</span>", html)
    End Sub

    <Fact>
    Public Sub P096_DoSomethingIsLoggedInTheEventLog()
        Dim log As String = Path.Combine(Root, "stubs", "state", "eventlog", "Application")
        ' The log folder may not exist before the first entry, in which case the baseline is
        ' empty.
        Dim before = If(Directory.Exists(log), Directory.GetFiles(log), New String() {})
        Assert.Equal("test", Proxy("120", "Recipe1611localhost.dll", "Recipe_16_11.localhost.Rezept16_11").DoSomething())
        Dim entries = Directory.GetFiles(log).Except(before).Select(AddressOf System.IO.File.ReadAllText).ToList()
        ' Both the incoming request before deserialization and the outgoing response after
        ' serialization must have been logged.
        Assert.Contains(entries, Function(e) e.Contains("Nachricht in: BeforeDeserialize") AndAlso e.Contains("<DoSomething "))
        Assert.Contains(entries, Function(e) e.Contains("Nachricht in: AfterSerialize") AndAlso e.Contains("<DoSomethingResult>test<"))
    End Sub

    <Fact>
    Public Sub P076_ExampleKeepsTheSessionText()
        ' The text given as input must come back from GetString in a later call.
        Dim output As String = Run("examples/GalvaTiaClient", "Mein eigener Text" & vbLf)
        Assert.Contains("DoSomething: test", output)
        Assert.Contains("GetString: Mein eigener Text", output)
    End Sub
End Class
