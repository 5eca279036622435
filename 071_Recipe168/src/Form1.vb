Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Der Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Me.Cursor = Cursors.WaitCursor

        'Datei öffnen und in ein Byte-Array einlesen
        Dim f1 As New OpenFileDialog()
        If f1.ShowDialog() = DialogResult.OK Then
            Dim fs As New FileStream(f1.FileName, FileMode.Open, FileAccess.Read)
            ' Upper bound is length minus one, so an empty file gives an empty array.
            Dim data(CInt(fs.Length) - 1) As Byte
            fs.Read(data, 0, CInt(fs.Length))
            fs.Close()

            'Webdienst instanzieren ...
            Dim ws As New localhost.UploadData()

            'Daten übertragen
            ws.UploadFile(Path.GetFileName(f1.FileName), data)

            MessageBox.Show("Upload complete.")
        End If

        ' Also reached after a cancelled dialog, restoring the cursor either way.
        Me.Cursor = Cursors.Default
    End Sub

End Class
