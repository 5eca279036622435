Partial Class Form1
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
    Friend WithEvents cmdPlayLoop As System.Windows.Forms.Button
    Friend WithEvents cmdEndLoop As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPlayAsync As System.Windows.Forms.Button
    Friend WithEvents cmdPlaySync As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdPlayLoop = New System.Windows.Forms.Button
		Me.cmdEndLoop = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.cmdPlayAsync = New System.Windows.Forms.Button
		Me.cmdPlaySync = New System.Windows.Forms.Button
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdPlayLoop
		'
		Me.cmdPlayLoop.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdPlayLoop.Location = New System.Drawing.Point(16, 28)
		Me.cmdPlayLoop.Name = "cmdPlayLoop"
		Me.cmdPlayLoop.Size = New System.Drawing.Size(136, 24)
		Me.cmdPlayLoop.TabIndex = 2
		Me.cmdPlayLoop.Text = "Abspielen in Schleife"
		'
		'cmdEndLoop
		'
		Me.cmdEndLoop.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdEndLoop.Location = New System.Drawing.Point(16, 64)
		Me.cmdEndLoop.Name = "cmdEndLoop"
		Me.cmdEndLoop.Size = New System.Drawing.Size(136, 24)
		Me.cmdEndLoop.TabIndex = 3
		Me.cmdEndLoop.Text = "Schleife beenden"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.cmdPlayAsync)
		Me.GroupBox1.Controls.Add(Me.cmdPlaySync)
		Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(164, 100)
		Me.GroupBox1.TabIndex = 4
		Me.GroupBox1.TabStop = False
		'
		'cmdPlayAsync
		'
		Me.cmdPlayAsync.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdPlayAsync.Location = New System.Drawing.Point(16, 60)
		Me.cmdPlayAsync.Name = "cmdPlayAsync"
		Me.cmdPlayAsync.Size = New System.Drawing.Size(136, 24)
		Me.cmdPlayAsync.TabIndex = 3
		Me.cmdPlayAsync.Text = "Asynchron abspielen"
		'
		'cmdPlaySync
		'
		Me.cmdPlaySync.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdPlaySync.Location = New System.Drawing.Point(16, 24)
		Me.cmdPlaySync.Name = "cmdPlaySync"
		Me.cmdPlaySync.Size = New System.Drawing.Size(136, 24)
		Me.cmdPlaySync.TabIndex = 2
		Me.cmdPlaySync.Text = "Synchron abspielen"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.cmdEndLoop)
		Me.GroupBox2.Controls.Add(Me.cmdPlayLoop)
		Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox2.Location = New System.Drawing.Point(8, 116)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(164, 100)
		Me.GroupBox2.TabIndex = 5
		Me.GroupBox2.TabStop = False
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(180, 234)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "Form1"
		Me.Text = "Sound Test"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
