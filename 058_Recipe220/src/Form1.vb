''' <summary>
''' Lists every KnownColor name in a list box when the form loads, and on each selection change
''' parses the chosen name back into a KnownColor to set the label's background colour.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim names() As String
        names = [Enum].GetNames(GetType(KnownColor))
        lstColors.Items.AddRange(names)

    End Sub
    Private Sub lstColors_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstColors.SelectedIndexChanged
        Dim chosenValue As KnownColor
        ' The list items come from Enum.GetNames, so the selected text is a member name that
        ' Enum.Parse maps back to its enum value.
        chosenValue = CType([Enum].Parse(GetType(KnownColor), lstColors.Text), KnownColor)
        lbl.BackColor = Color.FromKnownColor(chosenValue)
    End Sub

    Private Sub lbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl.Click

    End Sub
End Class
