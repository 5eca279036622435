' Reports on the directory named by the first command-line argument. It prints the directory's
' name, its parent's name and whether it exists. Only for an existing directory does it add
' timestamps, attributes and the number of files directly inside, with subdirectories not counted.
Imports System.IO

Public Module DirectoryInformation

    Public Sub Main(ByVal args() As String)

        'Überprüfen, ob Verzeichnis angegeben wurde
        If args.Length = 0 Then
            Console.WriteLine("Geben Sie bitte einen Verzeichnisnamen an.")
        Else

            Dim objDir As DirectoryInfo
            Dim path As String = args(0)

            'Instanz erzeugen
            objDir = New DirectoryInfo(path)

            Console.WriteLine("Überprüfe Verzeichnis: " & _
                objDir.Name)
            ' A root directory has no parent, so Parent is Nothing and the line is skipped.
            If objDir.Parent IsNot Nothing Then
                Console.WriteLine("In Verzeichnis: " & _
                    objDir.Parent.Name)
            End If

            Console.Write("Verzeichnis ist vorhanden: ")
            Console.WriteLine(objDir.Exists.ToString())

            ' GetFiles would throw for a missing directory, so the details stay behind this check.
            If objDir.Exists Then

                Console.Write("Verzeichnis erstellt am: ")
                Console.WriteLine(objDir.CreationTime.ToString())
                Console.Write("Verzeichnis zuletzt aktualisiert am: ")
                Console.WriteLine(objDir.LastWriteTime.ToString())
                Console.Write("Letzter Zugriff auf Verzeichnis am: ")
                Console.WriteLine(objDir.LastAccessTime.ToString())
                Console.Write("Verzeichnisattribute: ")
                Console.WriteLine(objDir.Attributes.ToString())

                'Dateien zählen

                Console.WriteLine("Verzeichnis enthält: " & _
                    objDir.GetFiles.Length.ToString & _
                    " files")

            End If
        End If

        ' Both branches end here, waiting for Enter so the console stays open.
        Console.ReadLine()

    End Sub

End Module
