' Registers a category with two performance counters if it is missing, then opens writable
' CounterTest instances and adds ten to both each time the user presses Return. CreateCounters
' must run first, because the PerformanceCounter objects need the category and counter names to
' exist. Typing 'ende' stops the loop and removes both instances.
Imports System.Diagnostics

Module CounterTest

 Sub Main()
   ' Indikatoren erstellen
   CreateCounters()

   ' Variablen deklarieren
   Dim loginCounter As New PerformanceCounter("MyApp Counters", "TotalLogins", "CounterTest", False)
   ' The final False opens the counter for writing, which Increment requires.
   Dim operationCounter As New PerformanceCounter("MyApp Counters", "DatabaseOperations", "CounterTest", False)

   Console.WriteLine("Indikatoren erstellt.")
   Console.WriteLine("Sie können sie jetzt zum Leistungsmonitor hinzufügen.")

   Dim i As Integer
   Console.WriteLine("Drücken Sie Return für 10 Erhöhungen oder 'ende', um zu beenden")
   ' ToLower lets 'Ende' or 'ENDE' also end the loop, and any other input, including an empty
   ' line, adds ten.
   While Console.ReadLine().ToLower() <> "ende"
    For i = 1 To 10
     loginCounter.Increment()
     operationCounter.Increment()
    Next
    Console.WriteLine("Drücken Sie Return für 10 Erhöhungen oder 'ende', um zu beenden")
   End While

   ' Lösche Instanz
   operationCounter.RemoveInstance()
   loginCounter.RemoveInstance()

 End Sub

 Private Sub CreateCounters()
   ' Kennzeichen erstellen
   If Not PerformanceCounterCategory.Exists("MyApp Counters") Then
    Dim counters As New CounterCreationDataCollection()

    ' Kennzeichen 'TotalLogins' als NumberOfItems32 erstellen
    Dim loginCounter As New CounterCreationData()
    loginCounter.CounterName = "TotalLogins"
    loginCounter.CounterHelp = "Gesamtzahl Benutzerlogins"
    loginCounter.CounterType = PerformanceCounterType.NumberOfItems32

    ' Kennzeichen 'DatabaseOperations' als RateOfCountsPerSecond32 erstellen
    Dim operationCounter As New CounterCreationData()
    operationCounter.CounterName = "DatabaseOperations"
    operationCounter.CounterHelp = "Anzahl Datenbankoperationen durchgeführt von 'MyApp' pro Sekunde"
    ' This type is shown as a per-second rate, so each burst of ten shows as a short spike, while
    ' TotalLogins shows a running total.
    operationCounter.CounterType = PerformanceCounterType.RateOfCountsPerSecond32

    ' Kennzeichen zum Collection Objekt hinzufügen
    counters.Add(loginCounter)
    counters.Add(operationCounter)

    ' Kategorie erstellen
    PerformanceCounterCategory.Create("MyApp Counters", "Counters for MyApp", counters)
   End If
 End Sub

End Module
