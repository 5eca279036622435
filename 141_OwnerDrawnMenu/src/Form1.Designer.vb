Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region "Windows-Formular-Designer-Code "

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Kann mit dem Windows Form-Designer modifiziert werden.  
    'Die Verwendung des Code-Editors ist zum Modifizieren nicht möglich.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuColors = New System.Windows.Forms.MenuItem()
        Me.cmdSerialize = New System.Windows.Forms.Button()
        Me.cmdDeserialize = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuColors})
        '
        'mnuColors
        '
        Me.mnuColors.Index = 0
        Me.mnuColors.Text = "Farben"
        '
        'cmdSerialize
        '
        Me.cmdSerialize.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSerialize.Location = New System.Drawing.Point(140, 68)
        Me.cmdSerialize.Name = "cmdSerialize"
        Me.cmdSerialize.Size = New System.Drawing.Size(88, 40)
        Me.cmdSerialize.TabIndex = 0
        Me.cmdSerialize.Text = "Serialisieren"
        '
        'cmdDeserialize
        '
        Me.cmdDeserialize.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDeserialize.Location = New System.Drawing.Point(140, 116)
        Me.cmdDeserialize.Name = "cmdDeserialize"
        Me.cmdDeserialize.Size = New System.Drawing.Size(88, 40)
        Me.cmdDeserialize.TabIndex = 1
        Me.cmdDeserialize.Text = "Deserialisieren"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(312, 221)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdDeserialize, Me.cmdSerialize})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Benutzerdefiniertes Menü"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuColors As System.Windows.Forms.MenuItem
    Friend WithEvents cmdSerialize As System.Windows.Forms.Button
    Friend WithEvents cmdDeserialize As System.Windows.Forms.Button

#End Region

End Class
