''' <summary>
''' Console program that prints the name, folder and existence of the file given as the first
''' argument, plus its timestamps, byte size and attributes only when it exists.
''' </summary>
Public Module FileInformation

    Public Sub Main(ByVal args() As String)

        ' Without an argument it prints a prompt and waits for Enter before exiting; extra
        ' arguments are ignored.
        If args.Length = 0 Then
            Console.WriteLine("Bitte geben Sie einen Dateinamen an.")
            Console.ReadLine()
            Return
        End If

        Dim strFilename As String = args(0)
        Dim fiFile As New IO.FileInfo(strFilename)

        Console.WriteLine("Überprüfe Datei: " & fiFile.Name)
        Console.WriteLine("In Verzeichnis: " & fiFile.DirectoryName)
        Console.WriteLine("Datei ist vorhanden: " _
            & fiFile.Exists.ToString)

        ' Length throws FileNotFoundException for a missing file, so the details are read only
        ' here.
        If fiFile.Exists Then
            Console.Write("Datei erstellt am: ")
            Console.WriteLine(fiFile.CreationTime.ToString)

            Console.Write("Datei zuletzt aktualisiert am: ")
            Console.WriteLine(fiFile.LastWriteTime.ToString)

            Console.Write("Letzter Zugriff auf Datei am: ")
            Console.WriteLine(fiFile.LastAccessTime.ToString)

            Console.Write("Dateigröße (Bytes): ")
            Console.WriteLine(fiFile.Length.ToString)

            Console.Write("Dateiattribute: ")
            Console.WriteLine(fiFile.Attributes.ToString)
            ' The pause happens only in this branch, so a missing file ends the program without
            ' waiting.
            Console.ReadLine()
        End If

    End Sub

End Module
