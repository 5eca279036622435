Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Xunit

' The console parts that need no more than their project settings, run as their users run them.
Public Class ConsoleTests
    ''' <summary>
    ''' Carriage returns are dropped and empty lines discarded, so output compares the same with
    ''' CrLf or Lf endings, and indexes into the result count only the non-empty lines.
    ''' </summary>
    Private Shared Function Lines(output As String) As String()
        Return output.Replace(vbCr, "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' Calls a private function of a part's module, the rule its job rests on.
    Private Shared Function CallRule(part As String, program As String, typeName As String, name As String, ParamArray args() As Object) As Object
        ' GetMethod is asked only for NonPublic Static members, so a public or instance method is
        ' not found and Invoke is then called on Nothing. The ParamArray passes each argument
        ' separately, so two Byte arrays stay two arguments.
        Dim t As Type = PartRunner.Program(part, program).GetType(typeName)
        Return t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    <Fact>
    Public Sub P003_DifferentByteArraysDoNotMatch()
        ' The part's own run must print False, while the rule given two equal arrays {1, 2} must
        ' return True, so both outcomes are covered.
        Assert.Equal("Übereinstimmung: False", Lines(Run("003", ""))(0))
        Assert.True(CallRule("003", "Recipe219.exe", "Recipe_2_19.Module1", "CompareByteArrays", New Byte() {1, 2}, New Byte() {1, 2}))
    End Sub

    <Fact>
    Public Sub P006_P110_TypedCollectionsHoldKunden()
        ' The part prints nothing. Its collection types are then created by name and driven
        ' through late binding on Object, which needs Option Strict Off.
        Assert.Equal("", Run("006", ""))
        Dim asm = PartRunner.Program("006", "Recipe316.exe")
        Dim list As Object = asm.CreateInstance("Recipe_3_16.KundeCollection")
        list.Add(Activator.CreateInstance(asm.GetType("Recipe_3_16.Kunde"), 1001, "Henry", "Bloge"))
        Assert.Equal("Bloge", list(0).Nachname)
        ' The collection holds one Kunde, and calling Remove with 1 must throw
        ' ArgumentOutOfRangeException.
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() list.Remove(1))

        Assert.Equal("", Run("110", ""))
        asm = PartRunner.Program("110", "Recipe317.exe")
        Dim dictionary As Object = asm.CreateInstance("Recipe_3_17.KundeDictionary")
        ' The dictionary is keyed by the Integer 1001 and read back through its default indexer.
        dictionary.Add(1001, Activator.CreateInstance(asm.GetType("Recipe_3_17.Kunde"), 1001, "Henry", "Bloge"))
        Assert.Equal("Henry", dictionary(1001).Vorname)
    End Sub

    <Fact>
    Public Sub P008_ConvertsBases()
        ' Worked check: 3023 = 2048+512+256+128+64+8+4+2+1 gives binary 101111001111, octal
        ' 5*512+7*64+1*8+7 = 5717, and hex 11*256+12*16+15 = bcf in lower case.
        Assert.Equal({"Dezimal:     3023", "Binär:       101111001111", "Oktal:       5717", "Hexadezimal: bcf"}, Lines(Run("008", "")))
    End Sub

    <Fact>
    Public Sub P011_InitialisesOnFirstUse()
        ' The order shows lazy initialisation: the object is created and a value is requested
        ' before initialisation happens.
        Assert.Equal({"Erstelle Objekt.", "Einen Wert abrufen.", "Initialisiere Objekt."}, Lines(Run("011", "")))
    End Sub

    <Fact>
    Public Sub P012_P014_P025_P029_P032_P037_StringBasics()
        Assert.Equal("4", Run("012", "").Trim())
        Assert.Equal({"HELLO", "hello"}, Lines(Run("014", "")))
        ' The output must be exactly 100 dashes after trimming.
        Assert.Equal(New String("-"c, 100), Run("025", "").Trim())
        Assert.Equal("Mary", Run("029", "").Trim())
        Assert.Equal({"Beschreibung:" & vbTab & "Dies ist die erste Zeile.", "Beschreibung:" & vbTab & "Dies ist die zweite Zeile."}, Lines(Run("032", "")))
        Assert.Contains("'hello' 'hELLo' stimmen überein", Run("037", ""))
    End Sub

    <Fact>
    Public Sub P016_P098_StackAndQueue()
        ' The stack part returns its last element C first and the queue part its first element A:
        ' last in first out against first in first out.
        Assert.Equal("Abgerufen: Element C", Lines(Run("016", ""))(0))
        Assert.Equal("Abgerufen: Element A", Lines(Run("098", ""))(0))
    End Sub

    <Fact>
    Public Sub P017_P045_P070_P108_P154_ArrayLists()
        Assert.Equal({"fox", "dog"}, Lines(Run("017", "")))
        Assert.Equal({"Elemente: 2", "yellow", "red"}, Lines(Run("045", "")))
        Assert.Equal({"blue", "green", "pink", "yellow"}, Lines(Run("070", "")))
        Assert.Equal({"Dies", "ist", "Test"}, Lines(Run("108", "")))
        ' SkipWhile keeps the output from the "Sortiert" header onwards, and Skip(1) drops the
        ' header itself.
        Dim sorted = Lines(Run("154", "")).SkipWhile(Function(l) Not l.Contains("Sortiert")).Skip(1)
        ' "the" comes before "The", so the sort is culture-aware; an ordinal sort would put the
        ' upper-case "The" first, since 'T' is below every lower-case letter.
        Assert.Equal({"brown", "dog", "fox", "jumped", "lazy", "over", "quick", "the", "The"}, sorted)
    End Sub

    <Fact>
    Public Sub P018_P019_P061_P089_P132_P137_Dates()
        ' 2004 is a leap year, so it has 366 days, and December has 31. The weekday comes from the
        ' test's own clock, so a run across midnight can fail.
        Assert.Equal({"Tage im Dezember 2004: 31", "Ist 2004 ein Schaltjahr? True", "Tage in 2004: 366",
                      "Heute ist ein " & Date.Today.DayOfWeek.ToString()}, Lines(Run("018", "")))
        Assert.Equal("Datum ausgewertet als: 03/17/1977 00:00:00", Run("019", "").Trim())
        Assert.Equal("Es ist ein " & Date.Today.DayOfWeek.ToString(), Lines(Run("061", ""))(1))
        ' The expectation is formatted in the test process's culture at the moment of checking, so
        ' the part must format in the same culture.
        Assert.Equal(Date.Now.ToString("dddd MMMM yy gg"), Run("089", "").Trim())
        Assert.Matches("^\d\d/\d\d/\d{4} \d\d:\d\d:\d\d$", Run("132", "").Trim())
        Assert.Equal({"lundi", "janvier"}, Lines(Run("137", "")))
    End Sub

    <Fact>
    Public Sub P020_P129_P160_Encodings()
        ' "Sample text." has 12 characters and encodes to 12 bytes, so each character takes one
        ' byte.
        Assert.Equal({"Anzahl der kodierten Bytes: 12", "Sample text."}, Lines(Run("020", "")))
        Assert.Equal("AHgBbzf/Ag==", Run("129", "").Trim())
        Assert.Equal({"100", "Sample Text"}, Lines(Run("160", "")))
    End Sub

    <Fact>
    Public Sub P021_PrintsHostNameAndAddress()
        Dim output = Lines(Run("021", ""))
        Assert.Equal("Host-Name:" & Net.Dns.GetHostName(), output(0))
        ' Any address that parses passes, IPv4 or IPv6, once the label has been removed.
        Assert.True(Net.IPAddress.TryParse(output(1).Replace("IP-Adresse:", ""), Nothing))
    End Sub

    <Fact>
    Public Sub P023_DescribesDirectoryOrAsksForOne()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "verzeichnis023"))
        File.WriteAllText(Path.Combine(folder.FullName, "a.txt"), "a")
        ' With a folder argument the part describes the folder; without one it asks for a folder,
        ' as the last assertion shows.
        Dim output = Run("023", "", folder.FullName)
        Assert.Contains("Überprüfe Verzeichnis: verzeichnis023", output)
        Assert.Contains("Verzeichnis enthält: 1 files", output)
        Assert.Equal("Geben Sie bitte einen Verzeichnisnamen an.", Run("023", "").Trim())
    End Sub

    <Fact>
    Public Sub P026_PrintsExecutablePath()
        Dim output = Lines(Run("026", ""))
        ' The path must match exactly, so the part has to run from its own bin folder.
        Assert.Equal("Ausführbare Datei ist: " & Path.Combine(BinFolder("026"), "Recipe513.exe"), output(0))
        Assert.Equal("Datei wird ausgeführt in: " & BinFolder("026"), output(1))
    End Sub

    <Fact>
    Public Sub P027_P069_ValidateNumbers()
        Assert.Equal("Gültig.", Run("027", "").Trim())
        ' The part's own sample must validate, while this number must be rejected by the private
        ' rule called directly.
        Assert.False(CallRule("027", "Recipe124.exe", "Recipe_1_24.IsbnTest", "ValidateISBN", "1861007354"))
        Assert.Equal("Gültig.", Run("069", "").Trim())
        Assert.False(CallRule("069", "Recipe123.exe", "Recipe_1_23.CreditCardTest", "ValidateLuhn", "5191701142626688"))
    End Sub

    <Fact>
    Public Sub P031_P104_ShowTheUserAndRoles()
        Assert.Contains("Benutzername: " & Environment.UserName, Run("031", ""))
        Assert.Contains("Benutzername: " & Environment.UserName, Run("104", ""))
    End Sub

    <Fact>
    Public Sub P039_P099_P122_RandomValues()
        ' The second output line holds the numbers, separated by single or repeated spaces; there
        ' must be exactly 100 of them, each from 1 to 10.
        Dim numbers = Lines(Run("039", ""))(1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Integer.Parse)
        Assert.Equal(100, numbers.Count())
        Assert.All(numbers, Sub(n) Assert.InRange(n, 1, 10))
        Assert.True(Guid.TryParse(Run("099", "").Trim(), Nothing))
        Assert.True(Guid.TryParse(Run("122", "").Trim(), Nothing))
    End Sub

    <Fact>
    Public Sub P040_P135_ValueTypes()
        Assert.Equal({"Wertegleichheitstest bestanden.", "18, -6i"}, Lines(Run("040", "")))
        Assert.Equal({"Wertegleichheittest bestanden.", "7/3"}, Lines(Run("135", "")))
    End Sub

    <Fact>
    Public Sub P042_EnterStopsBothThreads()
        ' After 1.5 seconds an empty line stops both threads. Each must have counted to 1 by then,
        ' and neither may print "fertig", so a slow machine can fail this test.
        Using p = Start("042")
            Thread.Sleep(1500)
            p.StandardInput.WriteLine()
            Dim output = p.StandardOutput.ReadToEnd()
            Assert.Contains("Thread A bei: 1", output)
            Assert.Contains("Thread B bei: 1", output)
            Assert.DoesNotContain("fertig", output)
        End Using
    End Sub

    <Fact>
    Public Sub P044_ReceivesWhatItSendsTo127001()
        Using p = Start("044")
            ' Input order is the address, then the message, then, after a pause for the round trip
            ' over loopback, an empty line to end the part.
            p.StandardInput.WriteLine("127.0.0.1")
            p.StandardInput.WriteLine("Hallo Welt")
            Thread.Sleep(1500)
            p.StandardInput.WriteLine()
            Assert.Contains(">> Hallo Welt", p.StandardOutput.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub P050_DisposesAndWaits()
        Assert.Contains("zweite Instanz freigegeben", Run("050", ""))
    End Sub

    <Fact>
    Public Sub P051_ListsArguments()
        ' "zwei drei" is passed as a single argument and must arrive whole, so the count is 2 and
        ' not 3.
        Assert.Equal({"Sie haben 2 Parameter übergeben.", "eins", "zwei drei"}, Lines(Run("051", "", "eins", "zwei drei")).Take(3))
    End Sub

    <Fact>
    Public Sub P053_P093_P142_P167_Arrays()
        Assert.Equal({"2", "7"}, Lines(Run("053", "")))
        Assert.Contains("-3: Dies ist ein Test.", Run("093", ""))
        Assert.Equal({"10", "0"}, Lines(Run("142", "")))
        Dim output = Lines(Run("167", ""))
        Assert.Equal("Monat: " & New String("0"c, 28), output(1))
        ' The first 12 lines are skipped, and each remaining row is trimmed before it is compared.
        Assert.Equal({"Zeile 0: blue green", "Zeile 1: 1 2 3 4 5 6"}, output.Skip(12).Select(Function(l) l.Trim()))
    End Sub

    <Fact>
    Public Sub P063_DescribesFileOrAsksForOne()
        Dim file = Path.Combine(Path.GetTempPath(), "datei063.txt")
        IO.File.WriteAllText(file, "12345")
        Dim output = Run("063", "", file)
        Assert.Contains("Überprüfe Datei: datei063.txt", output)
        Assert.Contains("Dateigröße (Bytes): 5", output)
        Assert.Equal("Bitte geben Sie einen Dateinamen an.", Run("063", "").Trim())
    End Sub

    <Fact>
    Public Sub P072_OneInstance()
        Dim output = Lines(Run("072", ""))
        Assert.StartsWith("Instanz ", output(0))
        ' Both lines name the same instance, which shows that the second request returned the
        ' first object.
        Assert.Equal(output(0), output(1))
        Assert.Equal("Etwas anderes.", output(3))
    End Sub

    <Fact>
    Public Sub P075_P081_P105_P126_P134_P136_P161_Texts()
        Assert.Contains("The quick blue fox jumps over the lazy dog.", Lines(Run("075", ""))(1))
        Assert.Equal("3 Übereinstimmung(en).", Run("081", "").Trim())
        Assert.Equal("Bill Jones", Run("105", "").Trim())
        Assert.Equal("The quick brown fox jumps over the lazy dog.", Run("126", "").Trim())
        Assert.Equal(10, Lines(Run("134", "")).Count(Function(l) l.StartsWith("Wort: ")))
        Assert.Equal(".god yzal eht revo spmuj xof nworb kciuq ehT", Run("136", "").Trim())
        Assert.Equal("Mandarine" & vbTab & "orange", Lines(Run("161", "")).Last())
    End Sub

    <Fact>
    Public Sub P079_IteratesInRandomOrder()
        ' Rounds are separated by a blank line, so the text is split on a double line feed before
        ' Lines removes the blanks. Each round, once sorted, must hold the same four colours,
        ' whatever order they came in.
        Dim output = Run("079", "").Replace(vbCr, "").Split({vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, output.Length)
        For Each round In output
            Assert.Equal({"blue", "green", "pink", "yellow"}, Lines(round).OrderBy(Function(c) c))
        Next
    End Sub

    <Fact>
    Public Sub P082_CompileTestRuns()
        Assert.Equal("Ich wurde dynamisch erstellt!", Run("082", "").Trim())
    End Sub

    <Fact>
    Public Sub P090_ShowsEvidence()
        Dim output = Run("090", "")
        Assert.Contains("<Zone>MyComputer</Zone>", output)
        Assert.Contains("Recipe1819.exe</Url>", output)
    End Sub

    <Fact>
    Public Sub P091_FindsItsOwnProcess()
        Dim output = Run("091", "")
        Assert.Matches("Anzahl der Threads: [1-9]", output)
        Assert.Contains("Geladene Module:", output)
    End Sub

    <Fact>
    Public Sub P092_ComparesTwoFiles()
        Dim a = Path.GetTempFileName(), b = Path.GetTempFileName(), c = Path.GetTempFileName()
        File.WriteAllText(a, "gleich")
        File.WriteAllText(b, "gleich")
        File.WriteAllText(c, "anders")
        Assert.Contains("Dateien stimmen überein.", Run("092", "", a, b))
        Assert.Contains("Keine Übereinstimmung.", Run("092", "", a, c))
        Assert.Contains("Falsche Anzahl von Argumenten.", Run("092", "", a))
        ' a file that may only be read
        Process.Start("chattr", "+i " & a).WaitForExit()
        ' The run must still match when the first file is immutable. Finally clears the flag even
        ' if the assertion fails; otherwise the temporary file could not be deleted afterwards.
        Try
            Assert.Contains("Dateien stimmen überein.", Run("092", "", a, b))
        Finally
            Process.Start("chattr", "-i " & a).WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub P094_DerivesKeyFromPassword()
        ' The pattern matches 15 hex pairs each followed by a dash and then a 16th pair: 16 bytes,
        ' so the derived key is 128 bits.
        Assert.Matches("Enter a password: ([0-9A-F]{2}-){15}[0-9A-F]{2}", Run("094", "geheim" & vbLf))
    End Sub

    <Fact>
    Public Sub P100_DrawsUntilEnde()
        ' The input is an empty line, which draws once, then "ende". Output(0) is a byte and
        ' output(1) is that byte times 10, integer-divided by 256, plus 1. For example, 200 gives
        ' 2000\256 = 7 and so 8, and 255 gives 9 and so 10.
        Dim output = Lines(Run("100", vbLf & "ende" & vbLf))
        Assert.Equal(6, output.Length)
        Assert.InRange(Integer.Parse(output(1)), 1, 10)
        Assert.Equal(Integer.Parse(output(0)) * 10 \ 256 + 1, Integer.Parse(output(1)))
    End Sub

    <Fact>
    Public Sub P101_HandlerReportsUnhandledException()
        Dim output = Run("101", "")
        Assert.Contains("*** Ein Fehler ist aufgetreten. ***", output)
        Assert.Contains("System.DivideByZeroException", output)
    End Sub

    <Fact>
    Public Sub P103_SplitsUri()
        Assert.Equal({"Schema:   http", "Host:     search.yahoo.com", "Pfad:     /bin/search", "Abfrage:  ?p=dog"}, Lines(Run("103", "")).Take(4))
    End Sub

    <Fact>
    Public Sub P106_ShowsAssemblyInformationUnderItsLabels()
        Dim output = Lines(Run("106", ""))
        Assert.Equal("Anwendung: Recipe91", output(0))
        Dim culture = Globalization.CultureInfo.CurrentCulture
        ' The last two lines are compared with the test process's culture, so the part and the
        ' test must run under the same culture.
        Assert.Equal({"Kultur-Code: " & culture.ToString(), "Kultur: " & culture.DisplayName}, output.Skip(output.Length - 2))
    End Sub

    <Fact>
    Public Sub P111_P146_RegularExpressions()
        Assert.Equal({"Vollständige Übereinstimmung: 416-777-2222", "Vorwahl:  416", "Vollständige Übereinstimmung: 010-999-2222", "Vorwahl:  010"}, Lines(Run("111", "")))
        Assert.Equal("Nachher:  Das heutige Datum ist 30-12-03, und gestern war der 29-12-03.", Lines(Run("146", ""))(1))
    End Sub

    <Fact>
    Public Sub P112_ListsMembersOfANamedType()
        Dim output = Run("112", "System.Guid" & vbLf)
        Assert.Contains("System.Guid Empty", output)
        ' The pattern allows the instance-properties section to hold nothing but separator lines
        ' (Guid has no public instance properties) before the events heading.
        Assert.Matches("\*\*\*\* Instanzeneigenschaften \*\*\*\*\s+-+\s+(\s*-+\s+)?\*\*\*\* Instanzenereignisse", output)
        Assert.Contains("NewGuid", output)
        Assert.Contains("Ungültiger Typ-Name.", Run("112", "Kein.Typ" & vbLf))
    End Sub

    <Fact>
    Public Sub P115_WritesToIsolatedStorage()
        Assert.Equal({"Aktuelle Größe: 5", "Gültigkeitsbereich: User, Assembly", "Enthaltene Dateien:", "MyFile.txt"}, Lines(Run("115", "")))
    End Sub

    <Fact>
    Public Sub P116_P117_P128_P145_Collections()
        ' Carriage returns are removed so that the key line and the object line match as one block
        ' whatever line ending the part writes.
        Assert.Contains("Schlüssel: Zweites Element" & vbLf & "Objekt: ElementB", Run("116", "").Replace(vbCr, ""))
        Assert.Equal("", Run("117", ""))
        Assert.Equal({"Typ-Name: XmlDocument", "Namespace: System.Xml"}, Lines(Run("128", "")).Take(2))
        Assert.Contains("System.Web.Services", Run("145", ""))
    End Sub

    <Fact>
    Public Sub P119_EncryptsAndDecrypts()
        Assert.Equal({"Joe Tester", "28"}, Lines(Run("119", "")))
    End Sub

    <Fact>
    Public Sub P140_StopsWorkerOnRequest()
        ' One line feed on input plays the key press that requests the stop.
        Assert.Equal({"Drücken Sie eine Taste, um einen Stopp anzufordern...", "Thread wurde gestoppt."}, Lines(Run("140", vbLf)))
    End Sub

    <Fact>
    Public Sub P143_TimesObjectCreation()
        Assert.Matches("^Gesamtzeit: \d", Run("143", ""))
    End Sub

    <Fact>
    Public Sub P148_WritesAndReadsDataBin()
        Assert.Equal({"Retrieved:", "Sample Value", "88.21"}, Lines(Run("148", "")))
        Assert.True(File.Exists(Path.Combine(BinFolder("148"), "data.bin")))
    End Sub

    <Fact>
    Public Sub P150_ReportsThreeAsynchronousResults()
        Using p = Start("150")
            ' The test waits 11 seconds for all three asynchronous calls before sending Enter.
            ' Each city's result must be a two-digit number.
            Thread.Sleep(11000)
            p.StandardInput.WriteLine()
            Dim output = p.StandardOutput.ReadToEnd()
            For Each city In {"New York", "Tokyo", "Montreal"}
                Assert.Matches("Ergebnis für: " & city & " ist: \d\d", output)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub P153_UsesAndDeletesTempFile()
        ' The part prints "Using" and the temporary path. Once it has finished, the path must be
        ' under the temp folder and the file must be gone.
        Dim file = Run("153", "").Trim().Replace("Using ", "")
        Assert.StartsWith(Path.GetTempPath(), file)
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub P157_FormatsCurrency()
        ' The ¤ sign is the invariant culture's currency symbol, so all three values are formatted
        ' without a local currency.
        Assert.Equal({"¤12,345.60", "1.23E+004", "12,345.60"}, Lines(Run("157", "")))
    End Sub

    <Fact>
    Public Sub P159_ComparesPersons()
        Assert.Equal("Diese Person-Objekte repräsentieren dieselbe Person.", Run("159", "").Trim())
    End Sub

    <Fact>
    Public Sub P168_WaitsForAllThreeCalls()
        Dim output = Run("168", "")
        ' Exactly three progress lines and a closing "Fertig." show that the part finishes only
        ' after all three calls.
        Assert.Equal(3, Regex.Matches(output, "Sekunden vergangen").Count)
        Assert.EndsWith("Fertig.", output.Trim())
    End Sub
End Class
