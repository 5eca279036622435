Imports System.Runtime.InteropServices

Public Module ShutdownTest

   ''' <summary>
   ''' Win32 call; a nonzero result means the request was started, and zero means it failed.
   ''' </summary>
   Private Declare Function ExitWindowsEx Lib "user32" ( _
         ByVal uFlags As Integer, ByVal dwReserved As Integer) As Integer

   Private Enum ExitWindowsFlags
      Logoff = 0
      Shutdown = 1
      Reboot = 2
      ''' <summary>
      ''' Force is a bit flag, meant to be combined with one of the other values using Or.
      ''' </summary>
      Force = 4
   End Enum

   Public Sub Main()
      ' Logoff ends only the current user's session.
      ExitWindowsEx(ExitWindowsFlags.Logoff, 0)
   End Sub
End Module
