Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    Friend WithEvents lstColors As System.Windows.Forms.ListBox
    Friend WithEvents lbl As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten mit dem Windows Form-Designer ist möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstColors = New System.Windows.Forms.ListBox
        Me.lbl = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lstColors
        '
        Me.lstColors.Location = New System.Drawing.Point(12, 8)
        Me.lstColors.Name = "lstColors"
        Me.lstColors.Size = New System.Drawing.Size(200, 160)
        Me.lstColors.TabIndex = 0
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lbl.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl.Location = New System.Drawing.Point(224, 8)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(160, 160)
        Me.lbl.TabIndex = 2
        Me.lbl.Text = " Test Bezeichnungsfeld"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(396, 182)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbl, Me.lstColors})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Enumeration Test"
        Me.ResumeLayout(False)

    End Sub

End Class
