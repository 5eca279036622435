Imports System.Diagnostics

Public Module ProcessInfoTest

    ''' <summary>
    ''' The name lookup matches any running copy, so with several copies the details may belong to
    ''' another one; with none, indexing the empty array throws.
    ''' </summary>
    Sub Main()
        ' Zu untersuchenden Prozess ermitteln.
        ' Nur eine Instanz suchen, keine Prüfung des 
        ' Arrayinhalts
        Dim myProcess As Process = Process.GetProcessesByName( _
            "ConsoleApplication1")(0)

        ' Startzeit in der Konsole ausgeben
        Console.WriteLine( _
            "Startzeit: " + myProcess.StartTime.ToString())

        ' Speicherauslastung in der Konsole ausgeben
        Console.WriteLine( _
            "Speichernutzung: " + _
                myProcess.PagedMemorySize.ToString())

        ' Threadanzahl ausgeben
        Console.WriteLine( _
            "Anzahl der Threads: " & _
                myProcess.Threads.Count)

        Console.WriteLine( _
            "Ausführbare Datei: " + myProcess.MainModule.FileName)

        Console.WriteLine( _
            "Reaktion: " + myProcess.Responding.ToString())

        ' Liste der Module durchlaufen und Dateipfade ausgeben.
        Console.WriteLine("Geladene Module:")
        Dim myModule As ProcessModule
        For Each myModule In myProcess.Modules
            Console.WriteLine(" " + myModule.FileName)
        Next

        ' Waits for Enter so the console window stays open to read the output.
        Console.ReadLine()

    End Sub


End Module
