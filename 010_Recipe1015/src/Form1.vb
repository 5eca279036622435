''' <summary>
''' Hosts a test button whose click builds a CustomFolderBrowserDialog, sets its German prompt,
''' shows it, and, only when the user confirms with OK, displays the chosen folder path in a message
''' box.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click

        Dim Browser As New CustomFolderBrowserDialog

        Browser.Description = "Wählen Sie einen Ordner."
        If Browser.ShowDialog() = DialogResult.OK Then

            MessageBox.Show("Sie haben gewählt: " & Browser.SelectedPath)

        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
