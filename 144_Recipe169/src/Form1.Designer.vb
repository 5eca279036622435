Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Die Überschreibung von Dispose dient zum Bereinigen der Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer verändert werden.
    'Verwenden Sie nicht den Code-Editor.
    Friend WithEvents cmdSuccessful As System.Windows.Forms.Button
    Friend WithEvents cmdFail As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdSuccessful = New System.Windows.Forms.Button
        Me.cmdFail = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdSuccessful
        '
        Me.cmdSuccessful.Location = New System.Drawing.Point(72, 56)
        Me.cmdSuccessful.Name = "cmdSuccessful"
        Me.cmdSuccessful.Size = New System.Drawing.Size(144, 28)
        Me.cmdSuccessful.TabIndex = 0
        Me.cmdSuccessful.Text = "Erfolgreicher Test"
        '
        'cmdFail
        '
        Me.cmdFail.Location = New System.Drawing.Point(72, 96)
        Me.cmdFail.Name = "cmdFail"
        Me.cmdFail.Size = New System.Drawing.Size(144, 28)
        Me.cmdFail.TabIndex = 1
        Me.cmdFail.Text = "Fehlgeschlagener Test"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 166)
        Me.Controls.Add(Me.cmdFail)
        Me.Controls.Add(Me.cmdSuccessful)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
