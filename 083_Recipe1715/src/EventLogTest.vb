Imports System.Diagnostics

Public Module EventLogTest

    Public Sub Main()
        ' Neue Ereignisquelle hinzufügen. Der Quelle wird ein
        ' neues Protokoll zugewiesen.
        If Not EventLog.SourceExists("MyApp1") Then
            ' Creating an event source needs administrative rights; it is only attempted when
            ' the source is not yet registered.
            EventLog.CreateEventSource("MyApp1", "MyNewLog")
        End If

        ' Auf Testprotokoll zugreifen.
        Dim log As New EventLog("MyNewLog")

        ' Verwendete Quelle festlegen.
        log.Source = "MyApp1"

        ' Neue Nachricht schreiben.
        log.WriteEntry("Dies ist eine Testnachricht.", EventLogEntryType.Information)

        ' Ereignis abrufen und protokollierte Nachrichten anzeigen.
        Dim entry As EventLogEntry
        ' This lists every entry in the log, including those from earlier runs, not just the
        ' one written above.
        For Each entry In log.Entries
            Console.WriteLine("Nachricht: " & entry.Message)
            Console.WriteLine("Geschrieben von: " & entry.Source)
            Console.WriteLine("Geschrieben an: " & entry.TimeWritten.ToString)
            Console.WriteLine("Typ: " & entry.EntryType.ToString)
            Console.WriteLine()
        Next

        ' Waits for Enter so the output stays visible.
        Console.ReadLine()

    End Sub

End Module
