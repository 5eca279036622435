' Encrypts the text box contents into testfile.bin and reads them back, using a new Rijndael key
' and IV for each encryption, each wrapped with one RSA key pair. At form load, that key pair is
' loaded from key.bin, or created there on the first run. The file holds the RSA-encrypted key,
' then the RSA-encrypted IV, then the Rijndael ciphertext, and decryption reads them in that same
' order.
Imports System.IO
Imports System.Security.Cryptography

Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Every handler shares this key pair, and decryption needs its private part.
    ''' </summary>
    Private RSA As New System.Security.Cryptography.RSACryptoServiceProvider

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Prüfen, ob Verschlüsselungs-Key bereits gespeichert wurde
        If File.Exists("key.bin") Then
            ' Key laden
            Dim fs As New FileStream("key.bin", FileMode.Open)
            Dim sr As New StreamReader(fs)
            ' Replaces the newly generated key with the stored one, so files written in earlier
            ' runs can still be decrypted.
            RSA.FromXmlString(sr.ReadToEnd)
            fs.Close()
        Else
            ' Neuen Key generieren und speichern
            Dim fs As New FileStream("key.bin", FileMode.CreateNew)
            Dim sw As New StreamWriter(fs)
            ' True includes the private parameters, so the saved key can decrypt later.
            sw.Write(RSA.ToXmlString(True))
            sw.Flush()
            fs.Close()
        End If
    End Sub

    Private Sub cmdEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEncrypt.Click
        ' Neue Datei anlegen
        Dim fsOutput As New FileStream("testfile.bin", FileMode.Create)
        Dim rijn As New RijndaelManaged

        ' Den unverschlüsselten Text in die Datei schreiben
        Dim cipherKey() As Byte, cipherIV() As Byte
        ' False selects PKCS#1 v1.5 padding, and each result is as long as the RSA modulus, which
        ' cmdDecrypt relies on to split the header.
        cipherKey = RSA.Encrypt(rijn.Key, False)
        cipherIV = RSA.Encrypt(rijn.IV, False)
        fsOutput.Write(cipherKey, 0, cipherKey.Length)
        fsOutput.Write(cipherIV, 0, cipherIV.Length)
        Dim encryptor As ICryptoTransform = rijn.CreateEncryptor()
        Dim encryptStream As New CryptoStream(fsOutput, encryptor, _
         CryptoStreamMode.Write)
        ' (Verschlüsselte Daten werden automatisch in die Datei portiert)

        Dim fileEncrypt As New StreamWriter(encryptStream)
        fileEncrypt.Write(txtSource.Text)
        fileEncrypt.Flush()
        ' Writes the final padded block, without which the end of the text would be lost.
        encryptStream.FlushFinalBlock()
        fileEncrypt.Close()
    End Sub

    Private Sub cmdDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplay.Click
        ' Den verschlüsselten Text aus der Datei darstellen
        Dim fsInput As New FileStream("testfile.bin", FileMode.Open)
        Dim fileRead As New StreamReader(fsInput)
        ' Shows the raw bytes, including both wrapped headers, decoded as text.
        txtFileContents.Text = fileRead.ReadToEnd
        fileRead.Close()
    End Sub

    Private Sub cmdDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDecrypt.Click
        ' Den verschlüsselten Text aus der Datei entschlüsselt darstellen
        Dim fsInput As New FileStream("testfile.bin", FileMode.Open)
        Dim rijn As New RijndaelManaged
        ' A 1024-bit key gives 128-byte blocks, read here as key and then IV.
        Dim cipherLen As Integer = RSA.KeySize / 8
        Dim cipherKey(cipherLen - 1), cipherIV(cipherLen - 1) As Byte
        fsInput.Read(cipherKey, 0, cipherKey.Length)
        fsInput.Read(cipherIV, 0, cipherIV.Length)
        rijn.KeySize = cipherLen
        rijn.Key = RSA.Decrypt(cipherKey, False)
        rijn.IV = RSA.Decrypt(cipherIV, False)
        Dim decryptor As ICryptoTransform = rijn.CreateDecryptor()
        Dim decryptStream As New CryptoStream(fsInput, decryptor, _
         CryptoStreamMode.Read)

        ' Only the bytes after both headers pass through the decryptor.
        Dim fileDecrypt As New StreamReader(decryptStream)
        txtFileContents.Text = fileDecrypt.ReadToEnd
        fileDecrypt.Close()
    End Sub
End Class
