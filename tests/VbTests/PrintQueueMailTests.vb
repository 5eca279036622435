Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

Public Class PrintQueueMailTests
    <Fact>
    Public Sub P080_ListsPdfPrinterWithResolutionsAndPaperSizes()
        Dim listing = Run("080", vbLf)
        ' The listing starts with the queue name on its own line, followed by its resolutions and
        ' paper sizes on lines indented by two spaces.
        Assert.StartsWith("PDF" & vbLf, listing)
        Assert.Contains("  [PrinterResolution X=600 Y=600]", listing)
        Assert.Contains("  [PaperSize US Letter Kind=Letter Height=1100 Width=850]", listing)
    End Sub

    <Fact>
    Public Sub P060_ListsWin32PrinterMethodsWithOriginAndParameters()
        ' The whole method block is matched as one string, so the title, the 79-dash rule, the
        ' origin and the blank lines between the input and output parameter groups must appear
        ' exactly in this order.
        Assert.Contains("**** RenamePrinter ****" & vbLf & New String("-"c, 79) & vbLf & "Ursprung: Win32_Printer" & vbLf & vbLf &
            "InParam_Name: NewPrinterName" & vbLf & "InParam_Type: String" & vbLf & vbLf &
            "OutParam_Name: ReturnValue" & vbLf & "OutParam_Type: UInt32" & vbLf, Run("060", vbLf))
    End Sub

    <Fact>
    Public Sub P064_ListsHeldJobOfPdfQueue()
        ' The job is submitted held so it stays in the queue while the program lists it. lp prints
        ' e.g. "request id is PDF-12 (1 file(s))": the fourth space-separated word, "PDF-12", is
        ' the job name, and the part after the hyphen, 12, is the ID checked below.
        Dim job = Bash("echo Hallo | lp -d PDF -H hold -t Bestellliste").Split(" "c)(3)
        Try
            Dim listing = Run("064", vbLf)
            Dim id = job.Split("-"c)(1)
            Assert.Contains("Document: Bestellliste" & vbLf, listing)
            Assert.Contains("JobId: " & id & vbLf & "JobStatus: Paused" & vbLf & "Name: PDF, " & id & vbLf, listing)
        Finally
            ' Cancelling in Finally removes the held job even when an assertion fails, so it
            ' cannot linger for later tests.
            Bash("cancel " & job)
        End Try
    End Sub

    <Fact>
    Public Sub P107_P028_SentOrdersAreListedThenReceivedOneByOne()
        Dim f = Open("107", "Recipe1717.exe", "Recipe_17_17.QueueForm")
        ' Receiving repeats until the queue reports no messages, so the two orders sent next are
        ' the only ones listed.
        Do Until Click(f, "cmdReceive").SequenceEqual({"Keine Meldungen."})
        Loop
        Click(f, "cmdSend")
        Click(f, "cmdSend")
        Dim listing = Run("028", vbLf)
        ' The dot does not cross line ends, so each match yields one order code, in listing order.
        ' The receives below expect that same order.
        Dim codes = Regex.Matches(listing, "<OrderCode[^>]*>(.*)</OrderCode>").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
        Assert.Contains("Name: private$\OrderQueue", listing)
        Assert.Equal(2, codes.Count)
        Assert.Equal({"Bestellung erhalten: " & codes(0)}, Click(f, "cmdReceive"))
        Assert.Equal({"Bestellung erhalten: " & codes(1)}, Click(f, "cmdReceive"))
        Assert.Equal({"Keine Meldungen."}, Click(f, "cmdReceive"))
        f.Close()
    End Sub

    <Fact>
    Public Sub P059_PrintsPageOfOutsideSite()
        Assert.StartsWith("Antwort empfangen." & vbLf & "<html>" & vbLf & "<head><title>Sample Books</title>", Run("059", vbLf))
    End Sub

    <Fact>
    Public Sub P124_ResolvesNameToLoopback()
        Assert.Equal("InterNetwork" & vbLf & "127.0.0.1" & vbLf, Run("124", vbLf))
    End Sub

    <Fact>
    Public Sub P127_SentMailReachesSink()
        Dim sink = Path.Combine(Root, "stubs", "state", "mail", "new")
        Dim before = Directory.GetFiles(sink)
        Assert.Equal("", Run("127", vbLf))
        ' Except drops files that were present beforehand, and Single fails unless exactly one new
        ' mail arrived.
        Dim mail = File.ReadAllText(Directory.GetFiles(sink).Except(before).Single())
        Assert.Contains("Subject: Hello" & vbLf, mail)
        Assert.Contains("X-MailFrom: me@somewhere.example" & vbLf & "X-RcptTo: recipient@mail.example" & vbLf, mail)
        Assert.Contains(vbLf & vbLf & "This is the message!", mail)
    End Sub

    Private Shared Function Bash(command As String) As String
        ' The command is wrapped in double quotes as the single argument of bash -c. Only standard
        ' output is captured and returned.
        Using p = Process.Start(New ProcessStartInfo("bash", "-c """ & command & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function
End Class
