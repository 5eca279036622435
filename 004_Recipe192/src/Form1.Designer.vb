Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Explorer As AxSHDocVw.AxWebBrowser
    Friend WithEvents cmdForward As System.Windows.Forms.Button
    Friend WithEvents cmdHome As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Explorer = New AxSHDocVw.AxWebBrowser
        Me.cmdBack = New System.Windows.Forms.Button
        Me.cmdForward = New System.Windows.Forms.Button
        Me.cmdHome = New System.Windows.Forms.Button
        CType(Me.Explorer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Explorer
        '
        Me.Explorer.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.Explorer.Enabled = True
        Me.Explorer.Location = New System.Drawing.Point(8, 8)
        Me.Explorer.OcxState = CType(resources.GetObject("Explorer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Explorer.Size = New System.Drawing.Size(600, 348)
        Me.Explorer.TabIndex = 0
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdBack.Location = New System.Drawing.Point(12, 368)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(80, 24)
        Me.cmdBack.TabIndex = 1
        Me.cmdBack.Text = "<< Zurück"
        '
        'cmdForward
        '
        Me.cmdForward.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.cmdForward.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdForward.Location = New System.Drawing.Point(100, 368)
        Me.cmdForward.Name = "cmdForward"
        Me.cmdForward.Size = New System.Drawing.Size(80, 24)
        Me.cmdForward.TabIndex = 2
        Me.cmdForward.Text = "Weiter >>"
        '
        'cmdHome
        '
        Me.cmdHome.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdHome.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHome.Location = New System.Drawing.Point(496, 368)
        Me.cmdHome.Name = "cmdHome"
        Me.cmdHome.Size = New System.Drawing.Size(112, 24)
        Me.cmdHome.TabIndex = 3
        Me.cmdHome.Text = "Startseite"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(620, 402)
        Me.Controls.Add(Me.cmdHome)
        Me.Controls.Add(Me.cmdForward)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.Explorer)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Web Browser"
        CType(Me.Explorer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
