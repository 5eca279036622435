' Prints the current Windows user's identity details (authentication state, account flags, name
' and token handle) to the console, then waits for Enter before exiting.
Imports System.Security.Principal

Public Module WindowsSecurityTest

    Public Sub Main()
        ' Get the Windows identity
        Dim currentIdentity As WindowsIdentity = WindowsIdentity.GetCurrent()

        ' Display the information to the user
        Console.WriteLine("Authentifiziert: " & currentIdentity.IsAuthenticated)
        Console.WriteLine("Anonym: " & currentIdentity.IsAnonymous)
        Console.WriteLine("Gast: " & currentIdentity.IsGuest)
        Console.WriteLine("System: " & currentIdentity.IsSystem)
        Console.WriteLine("Authentifizierungstyp: " & currentIdentity.AuthenticationType)
        Console.WriteLine("Benutzername: " & currentIdentity.Name)
        ' Token is a handle to the account token, so only its numeric value is printed.
        Console.WriteLine("Token: " & currentIdentity.Token.ToString)
        Console.ReadLine()
    End Sub

End Module
