Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports Xunit

''' <summary>
''' Each test runs one part through Run or Open and checks what it printed or the files it left in
''' its bin/Debug folder. The expected texts join lines with vbLf, so they match output written with
''' LF line ends.
''' </summary>
Public Class DataAndClassesTests
    <Fact>
    Public Sub P001_PrintsTreeOfOrder()
        Dim output = Run("001", "")
        ' The indent grows by four spaces per tree level. Kunde is at depth one, its Name child at
        ' depth two, and the Name's text node at depth three, followed by its value.
        Assert.Contains("    Element: <Kunde>" & vbLf & "        Element: <Name>" & vbLf & "            Text: <#text>" & vbLf & "            Wert: CompuStation", output)
    End Sub

    <Fact>
    Public Sub P013_EmbedsLogoUnderFirstChild()
        Assert.Contains("Datei 'orders_pic.xml' wurde geschrieben.", Run("013", ""))
        Dim doc As New XmlDocument()
        doc.Load(Path.Combine(BinFolder("013"), "orders_pic.xml"))
        ' The expected text is the logo file's bytes encoded as base64. They are read from the
        ' same bin folder the part ran in, so the test holds for whatever image lies there.
        Dim logo = Convert.ToBase64String(File.ReadAllBytes(Path.Combine(BinFolder("013"), "logo.bmp")))
        Assert.Equal(logo, doc.SelectSingleNode("/Bestellung/Kunde/Logo").InnerText)
    End Sub

    <Fact>
    Public Sub P024_TransformsOrderIntoHtmlTable()
        Run("024", "")
        Dim html = File.ReadAllText(Path.Combine(BinFolder("024"), "orders.html"))
        ' The \s* patterns let the transform put any whitespace or line breaks between the three
        ' cells of the row.
        Assert.Matches("<td>4311</td>\s*<td>Laser-Drucker</td>\s*<td>400.75</td>", html)
    End Sub

    <Fact>
    Public Sub P087_ReadsOrderIntoObjects()
        Assert.Equal("Taschenrechner: 24.99" & vbLf & "Laser-Drucker: 400.75" & vbLf, Run("087", ""))
    End Sub

    <Fact>
    Public Sub P113_SerializesOrderAndReadsItBack()
        Assert.Equal("Taschenrechner: 24.99" & vbLf & "Laser-Drucker: 400.75" & vbLf, Run("113", ""))
        Dim doc As New XmlDocument()
        doc.Load(Path.Combine(BinFolder("113"), "orders.xml"))
        ' The XPath matches only if both the order's and the customer's id attributes survived the
        ' round trip. So it checks the attributes as well as the name text.
        Assert.Equal("CompuStation", doc.SelectSingleNode("/Bestellung[@id='2003-04-12-4996']/Kunde[@id='CMPSO33UL']/Name").InnerText)
    End Sub

    <Fact>
    Public Sub P121_AppendsProductAndSaves()
        Assert.Contains("Änderungen gespeichert.", Run("121", ""))
        Dim doc As New XmlDocument()
        doc.Load(Path.Combine(BinFolder("121"), "orders.xml"))
        ' XPath positions count from 1, so Produkt[3] is the element appended after the two
        ' existing products.
        Dim added = doc.SelectSingleNode("/Bestellung/Produkte/Produkt[3]")
        Assert.Equal("4312", added.Attributes("id").Value)
        ' InnerText joins the text of all child elements without separators. So the name Hefter
        ' and the price 12.20 read as Hefter12.20.
        Assert.Equal("Hefter12.20", added.InnerText)
    End Sub

    <Fact>
    Public Sub P123_ListsProductNames()
        Assert.Equal("Taschenrechner" & vbLf & "Laser-Drucker" & vbLf, Run("123", ""))
    End Sub

    <Fact>
    Public Sub P130_PrintsOrderNumberCustomerAndCount()
        Assert.Equal("Dies ist Bestellung Nr.: 2003-04-12-4996" & vbLf & "Bestellt von: CompuStation" & vbLf &
                     "Bestellt wurde(n) 2 Produkt(e)" & vbLf, Run("130", ""))
    End Sub

    <Fact>
    Public Sub P139_SumsPrices()
        ' 425.74 is the sum of the two prices the other parts print: 24.99 + 400.75.
        Assert.Equal("Gesamtpreis der Bestellung: 425.74" & vbLf, Run("139", ""))
    End Sub

    <Fact>
    Public Sub P033_LoadsLoggerNamedInConfig()
        Assert.Equal("Lade Protokollierer: ConsoleLogger.dll" & vbLf & "Erstelle Typ: ConsoleLogger.ConsoleLogger" & vbLf &
                     "*** Dies ist ein Test. ***" & vbLf, Run("033", ""))
    End Sub

    <Fact>
    Public Sub P062_PrintsCustomPath()
        Assert.Equal("C:\Daten\Berichte" & vbLf, Run("062", ""))
    End Sub

    <Fact>
    Public Sub P078_PrintsKeyOfOwnSection()
        Assert.Equal("Wert von key1" & vbLf, Run("078", ""))
    End Sub

    <Fact>
    Public Sub P149_ClonesPairWithOwnPersons()
        Assert.Contains("Jedes VerheiratetesPaar-Objekt hat eine andere Paarung von Person-Objekten.", Run("149", ""))
    End Sub

    <Fact>
    Public Sub P169_ReportsLegacyComponents()
        Dim output = Run("169", "")
        Assert.Contains("Alte Komponente gefunden in ClassWithAttribute" & vbLf & "Vorherige Plattform: VisualStudio" & vbLf &
                        "Migration durchgeführt von: Alex" & vbLf & "Migration erfolgte am: 12/01/2003", output)
        Assert.DoesNotContain("ClassWithoutAttribute", output)
    End Sub

    <Fact>
    Public Sub P073_EvaluatesExpression()
        Assert.Equal("2 * (5 + 1) / 3 = 4" & vbLf, Run("073", ""))
    End Sub

    <Fact>
    Public Sub P035_MultipliesMatrices()
        Assert.Equal("29" & vbLf, Run("035", ""))
    End Sub

    <Fact>
    Public Sub P056_LookupAppendsTemperatureOfCity()
        Dim f = Open("056", "Recipe79.exe", "Recipe_7_9.Form1")
        Click(f, "cmdLookup")
        Dim results = Find(f, "txtResults")
        ' The loop polls for up to 20 seconds, pumping the message loop so the form can handle the
        ' lookup's result. It leaves as soon as the results box gets any text.
        Dim deadline = Date.Now.AddSeconds(20)
        Do While results.Text = "" AndAlso Date.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' Only the city and a two-digit value from 30 to 99 are pinned. The one trailing line
        ' break may be CRLF or LF.
        Assert.Matches("^London ist: [3-9][0-9]\r?\n$", results.Text)
        f.Close()
    End Sub
End Class
