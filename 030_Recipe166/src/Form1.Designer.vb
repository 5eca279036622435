Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdAuthenticateCurrent As System.Windows.Forms.Button
    Friend WithEvents cmdNoAuthenticate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents cmdAuthenticateCustom As System.Windows.Forms.Button

    ' Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ' HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdAuthenticateCurrent = New System.Windows.Forms.Button
        Me.cmdNoAuthenticate = New System.Windows.Forms.Button
        Me.cmdAuthenticateCustom = New System.Windows.Forms.Button
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAuthenticateCurrent
        '
        Me.cmdAuthenticateCurrent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAuthenticateCurrent.Location = New System.Drawing.Point(72, 20)
        Me.cmdAuthenticateCurrent.Name = "cmdAuthenticateCurrent"
        Me.cmdAuthenticateCurrent.Size = New System.Drawing.Size(176, 40)
        Me.cmdAuthenticateCurrent.TabIndex = 0
        Me.cmdAuthenticateCurrent.Text = "Authentifiziert aufrufen mit aktuellen Anmeldeinformationen"
        '
        'cmdNoAuthenticate
        '
        Me.cmdNoAuthenticate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNoAuthenticate.Location = New System.Drawing.Point(80, 232)
        Me.cmdNoAuthenticate.Name = "cmdNoAuthenticate"
        Me.cmdNoAuthenticate.Size = New System.Drawing.Size(176, 36)
        Me.cmdNoAuthenticate.TabIndex = 1
        Me.cmdNoAuthenticate.Text = "Ohne Authentifizierung aufrufen"
        '
        'cmdAuthenticateCustom
        '
        Me.cmdAuthenticateCustom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAuthenticateCustom.Location = New System.Drawing.Point(24, 20)
        Me.cmdAuthenticateCustom.Name = "cmdAuthenticateCustom"
        Me.cmdAuthenticateCustom.Size = New System.Drawing.Size(216, 36)
        Me.cmdAuthenticateCustom.TabIndex = 2
        Me.cmdAuthenticateCustom.Text = "Mit diesen Anmeldeinformationen aufrufen"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(84, 76)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(104, 21)
        Me.txtUser.TabIndex = 3
        Me.txtUser.Text = ""
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(84, 104)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(104, 21)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.txtUser)
        Me.GroupBox1.Controls.Add(Me.cmdAuthenticateCustom)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(32, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 144)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Passwort:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Benutzer:"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(332, 290)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdNoAuthenticate)
        Me.Controls.Add(Me.cmdAuthenticateCurrent)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Webdienst-Authentifizerungstest"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
