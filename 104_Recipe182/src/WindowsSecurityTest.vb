' Prints the current Windows user's name and whether that user belongs to a Manager role and to
' the Administrators group, checked both by group name and by built-in role.
Imports System
Imports System.Security.Principal
Public Module WindowsSecurityTest
    Sub Main()
        Dim id As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim wp As New WindowsPrincipal(id)
        Console.WriteLine()
        Console.WriteLine("Benutzername: " & id.Name)
        Console.WriteLine("Mitglied von Managern: " & _
            wp.IsInRole("Manager"))
        ' The string check only matches where the built-in group carries this localized name.
        Console.WriteLine("Mitglied von Administratoren: " & _
            wp.IsInRole("Vordefiniert\Administratoren"))
        ' The enum check matches the Administrators group regardless of the system's language.
        Console.WriteLine("Mitglied von Administratoren: " & _
            wp.IsInRole(WindowsBuiltInRole.Administrator))
        ' Waits for Enter so the console output stays visible.
        Console.ReadLine()
    End Sub
End Module
