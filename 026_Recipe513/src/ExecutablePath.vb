' Prints the running executable's full path and its startup folder, then waits for Enter.
Imports System.Windows.Forms

Public Module ExecutablePath
    <STAThread>
    Public Sub Main()

        ' Anwendungspfad ausgeben
        Console.Write("Ausführbare Datei ist: ")
        Console.WriteLine(Application.ExecutablePath)

        Console.Write("Datei wird ausgeführt in: ")
        Console.WriteLine(Application.StartupPath)

        ' Blocks until Enter so the console output stays visible.
        Console.ReadLine()
    End Sub
End Module
