' Asks each running process named excel to close its main window, waits up to 30 seconds, then
' kills any still running.
Imports System.Diagnostics

Module ProcessKillTest
   Sub Main()
      Dim proc As Process
      For Each proc In Process.GetProcessesByName("excel")
         proc.CloseMainWindow()
         proc.WaitForExit(30000)

         If Not proc.HasExited Then
            proc.Kill()
            Console.WriteLine("Das Anwendungsende wurde erzwungen.")
         Else
            Console.WriteLine("Die Anwendung wurde normal beendet.")
         End If
      Next
      ' Keeps the console open until Enter is pressed.
      Console.ReadLine()
   End Sub
End Module
