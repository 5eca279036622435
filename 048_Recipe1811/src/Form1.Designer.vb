Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents cmdEncrypt As System.Windows.Forms.Button
    Friend WithEvents txtFileContents As System.Windows.Forms.TextBox
    Friend WithEvents cmdDecrypt As System.Windows.Forms.Button
    Friend WithEvents cmdDisplay As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtSource = New System.Windows.Forms.TextBox()
        Me.cmdEncrypt = New System.Windows.Forms.Button()
        Me.txtFileContents = New System.Windows.Forms.TextBox()
        Me.cmdDecrypt = New System.Windows.Forms.Button()
        Me.cmdDisplay = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtSource
        '
        Me.txtSource.Location = New System.Drawing.Point(8, 8)
        Me.txtSource.Multiline = True
        Me.txtSource.Name = "txtSource"
        Me.txtSource.Size = New System.Drawing.Size(248, 176)
        Me.txtSource.TabIndex = 0
        Me.txtSource.Text = "Microsoft .NET ist eine Untermenge von Microsoft Software-Technologien für die Ve" & _
        "rbindung von Informationen, Menschen, Systemen und Geräten. Es ermöglicht Softwar" & _
        "eintegration auf hohem Level durch die Verwendung von XML-Webdiensten - kleine, " & _
        "diskrete, modulare Anwendungen, die sich untereinander genau so einfach wie zu g" & _
        "roßen Anwendungen über das Internet verbinden lassen."
        '
        'cmdEncrypt
        '
        Me.cmdEncrypt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdEncrypt.Location = New System.Drawing.Point(268, 12)
        Me.cmdEncrypt.Name = "cmdEncrypt"
        Me.cmdEncrypt.Size = New System.Drawing.Size(156, 24)
        Me.cmdEncrypt.TabIndex = 1
        Me.cmdEncrypt.Text = "Verschlüssel und Schreiben"
        '
        'txtFileContents
        '
        Me.txtFileContents.Location = New System.Drawing.Point(8, 208)
        Me.txtFileContents.Multiline = True
        Me.txtFileContents.Name = "txtFileContents"
        Me.txtFileContents.ReadOnly = True
        Me.txtFileContents.Size = New System.Drawing.Size(248, 176)
        Me.txtFileContents.TabIndex = 3
        Me.txtFileContents.Text = ""
        '
        'cmdDecrypt
        '
        Me.cmdDecrypt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDecrypt.Location = New System.Drawing.Point(268, 212)
        Me.cmdDecrypt.Name = "cmdDecrypt"
        Me.cmdDecrypt.Size = New System.Drawing.Size(148, 40)
        Me.cmdDecrypt.TabIndex = 4
        Me.cmdDecrypt.Text = "Inhalt der Datei darstellen (mit Entschlüsselung)"
        '
        'cmdDisplay
        '
        Me.cmdDisplay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDisplay.Location = New System.Drawing.Point(268, 264)
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.Size = New System.Drawing.Size(148, 40)
        Me.cmdDisplay.TabIndex = 5
        Me.cmdDisplay.Text = "Inhalt der Datei darstellen (ohne Entschlüsselung)"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(464, 398)
        Me.Controls.Add(Me.cmdDisplay)
        Me.Controls.Add(Me.cmdDecrypt)
        Me.Controls.Add(Me.txtFileContents)
        Me.Controls.Add(Me.cmdEncrypt)
        Me.Controls.Add(Me.txtSource)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Dateiverschlüsseler"
        Me.ResumeLayout(False)

    End Sub

End Class
