''' <summary>
''' Shows how to put a custom object on the Windows clipboard and read it back. Save places a
''' PersonData there, retrieve looks it up by its type and shows both names, and the third button
''' shows each offered format in its own message box.
''' </summary>
Public Class Form1

    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim data As New PersonData("Bob", "Jones")
        Clipboard.SetDataObject(data)
    End Sub

    Private Sub cmdRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetrieve.Click
        Dim returned As IDataObject = Clipboard.GetDataObject()
        ' The type acts as the format key, so other clipboard content falls through to the
        ' not-found message.
        If returned.GetDataPresent(GetType(PersonData)) Then
            Dim data As PersonData = CType(returned.GetData(GetType(PersonData)), PersonData)
            MessageBox.Show("Abgerufen: " & data.FirstName & " " & data.LastName)
        Else
            MessageBox.Show("PersonData nicht gefunden.")
        End If
    End Sub

    Private Sub cmdGetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetAll.Click
        Dim returned As IDataObject = Clipboard.GetDataObject()
        Dim format As String
        For Each format In returned.GetFormats()
            MessageBox.Show(format)
        Next format
    End Sub

End Class
