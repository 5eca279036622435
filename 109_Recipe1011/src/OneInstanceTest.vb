Imports System.IO

Module OneInstanceTest

    Sub Main()

        'get the module name (as executable name) of the application
        Dim moduleName As String = Process.GetCurrentProcess().MainModule.ModuleName

        'find out the process name based on the name of the executable
        Dim processName As String = Path.GetFileNameWithoutExtension(moduleName)

        'find out if there are more instances of this process
        Dim processes() As Process
        ' The result includes this process itself, so a lone copy yields length 1.
        processes = Process.GetProcessesByName(processName)

        'if "this is not the only instance"...
        If processes.Length > 1 Then
            Console.WriteLine("Diese Instanz wird beendet.")
        Else

            Console.WriteLine("Diese Instanz kann weiterhin ausgeführt werden.")
        End If
        ' Waits for Enter so the message stays readable before the window closes.
        Console.ReadLine()
    End Sub

End Module
