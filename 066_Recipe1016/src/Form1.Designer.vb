Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Die Form überschreibt den Löschvorgang des Basisformulars, um Komponenten zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdRetrieve As System.Windows.Forms.Button
    Friend WithEvents cmdGetAll As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdRetrieve = New System.Windows.Forms.Button()
        Me.cmdGetAll = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(20, 16)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(172, 28)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "In Zwischenablage kopieren"
        '
        'cmdRetrieve
        '
        Me.cmdRetrieve.Location = New System.Drawing.Point(20, 60)
        Me.cmdRetrieve.Name = "cmdRetrieve"
        Me.cmdRetrieve.Size = New System.Drawing.Size(172, 28)
        Me.cmdRetrieve.TabIndex = 1
        Me.cmdRetrieve.Text = "Aus Zwischenablage abrufen"
        '
        'cmdGetAll
        '
        Me.cmdGetAll.Location = New System.Drawing.Point(20, 104)
        Me.cmdGetAll.Name = "cmdGetAll"
        Me.cmdGetAll.Size = New System.Drawing.Size(172, 28)
        Me.cmdGetAll.TabIndex = 2
        Me.cmdGetAll.Text = "Zwischenablage überprüfen"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(204, 150)
        Me.Controls.Add(Me.cmdGetAll)
        Me.Controls.Add(Me.cmdRetrieve)
        Me.Controls.Add(Me.cmdSave)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
