' Turns a console password into a 16-byte PBKDF2 key over a fresh random salt, prints it as hex
' and assigns it to a Rijndael cipher.
Imports System.Security.Cryptography

Public Module PasswordToKey
  <STAThread()> _
  Public Sub Main()
    Console.Write("Enter a password: ")
    Dim myPassword As String = Console.ReadLine()
    Dim salt(7) As Byte
    Dim key() As Byte
    Using rng As New RNGCryptoServiceProvider()
      rng.GetBytes(salt)
    End Using
    ' The salt is random on each run, so the same password yields a different key every time.
    Dim pdb As New Rfc2898DeriveBytes(myPassword, salt, 10000)
    Dim myRijndael As New RijndaelManaged()

    ' Sixteen bytes gives a 128-bit key, a size Rijndael accepts.
    key = pdb.GetBytes(16)
    Console.WriteLine(BitConverter.ToString(key))

    ' Assign derived key to myRijndael.
    myRijndael.Key = key

    Console.ReadLine()
  End Sub
End Module
