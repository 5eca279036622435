Imports System.Security.Cryptography

Public Module RandomGuidGenerator
Sub Main()

    ' Create a byte array to hold the random value.
    Dim buffer(15) As Byte

    ' Create a new instance of the RNGCryptoServiceProvider.
    Dim rngCsp As New RNGCryptoServiceProvider()

    ' Fill the array with a random value.
    rngCsp.GetBytes(buffer)

    ' Print the value a GUID string.
    Dim g As New Guid(buffer)
    ' Prints 32 hex digits grouped 8-4-4-4-12.
    Console.WriteLine(g.ToString())
    ' Holds the console open until Enter is pressed.
    Console.ReadLine()

End Sub
End Module
