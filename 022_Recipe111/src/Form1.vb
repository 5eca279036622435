' Adds buttons at random spots on the form on demand; each new button shows its own caption in a
' message box when clicked. The clear command removes them all. The counter and the list are
' shared by creating and clearing, so after a clear the numbering starts again at 1.
Imports System.Random
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Diese Methode wird vom Windows-Formular-Designer benötigt.
        InitializeComponent()

    End Sub

    Private ButtonCounter As Integer = 0
    Private DynamicButtons As New ArrayList()

    Private Sub Button1_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles cmdCreateNew.Click

        ' Erstelle neue Schaltfläche und initialisiere
        ' den Zufallsgenerator
        Dim dynButton As New Button()
        Dim rnd As New System.Random()
        ' Setzung der Position und Größe des Steuerelements
        dynButton.Size = New Size(150, 28)
        ' Random.Next excludes the upper bound and throws if it is below 150, which happens when
        ' the form is narrower than 300 pixels.
        dynButton.Left = rnd.Next (150, Me.Width - dynButton.Width)
        dynButton.Top = rnd.Next(100, Me.Height - dynButton.Height)
        ' Änderung des Texts
        ButtonCounter += 1
        dynButton.Text = "Neue Schaltfläche " & ButtonCounter.ToString()
        ' Hinzufügen zum Formular und Zuweisung eines Click-Ereignishandlers
        Me.Controls.Add(dynButton)
        ' All dynamic buttons share one handler; the sender tells which one was clicked.
        AddHandler dynButton.Click, AddressOf NewButton_Click
        DynamicButtons.Add(dynButton)


    End Sub

    Private Sub NewButton_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs)

        Dim ClickedButton As Button
        ClickedButton = CType(sender, Button)
        MessageBox.Show("Sie haben geklickt auf: " & ClickedButton.Text)

    End Sub


    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Dim bt As Button
        ' The list is emptied only after the loop, because changing it during For Each would
        ' throw.
        For Each bt In DynamicButtons
            Me.Controls.Remove(bt)
            bt.Dispose()
        Next
        DynamicButtons.Clear()
        ButtonCounter = 0
    End Sub
End Class
