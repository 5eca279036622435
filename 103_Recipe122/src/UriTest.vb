''' <summary>
''' Parses a fixed search URL with System.Uri and prints its parts; the query keeps its leading "?",
''' the port prints 80 as the http default, then Main waits for Enter.
''' </summary>
Module UriTest
    Public Sub Main()
        ' Einen URI erzeugen und benutzen
        Dim testUri As New Uri("http://search.yahoo.com/bin/search?p=dog")
        ' URI Eigenschaften anzeigen
        Console.WriteLine("Schema:   " & testUri.Scheme)
        Console.WriteLine("Host:     " & testUri.Host)
        Console.WriteLine("Pfad:     " & testUri.AbsolutePath)
        Console.WriteLine("Abfrage:  " & testUri.Query)
        Console.WriteLine("Typ:      " & testUri.HostNameType.ToString())
        Console.WriteLine("Anschluss:" & testUri.Port)
        Console.ReadLine()
    End Sub ' Main()
End Module
