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
    Friend WithEvents cmdReflect As System.Windows.Forms.Button
    Friend WithEvents lblAssembly As System.Windows.Forms.Label
    Friend WithEvents treeTypes As System.Windows.Forms.TreeView
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdReflect = New System.Windows.Forms.Button
        Me.treeTypes = New System.Windows.Forms.TreeView
        Me.lblAssembly = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdReflect
        '
        Me.cmdReflect.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdReflect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdReflect.Location = New System.Drawing.Point(220, 320)
        Me.cmdReflect.Name = "cmdReflect"
        Me.cmdReflect.Size = New System.Drawing.Size(72, 28)
        Me.cmdReflect.TabIndex = 0
        Me.cmdReflect.Text = "Reflektieren"
        '
        'treeTypes
        '
        Me.treeTypes.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.treeTypes.ImageIndex = -1
        Me.treeTypes.Location = New System.Drawing.Point(8, 52)
        Me.treeTypes.Name = "treeTypes"
        Me.treeTypes.SelectedImageIndex = -1
        Me.treeTypes.Size = New System.Drawing.Size(364, 256)
        Me.treeTypes.TabIndex = 1
        '
        'lblAssembly
        '
        Me.lblAssembly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAssembly.Location = New System.Drawing.Point(8, 12)
        Me.lblAssembly.Name = "lblAssembly"
        Me.lblAssembly.Size = New System.Drawing.Size(364, 32)
        Me.lblAssembly.TabIndex = 2
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(300, 320)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(72, 28)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Schließen"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(384, 358)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblAssembly)
        Me.Controls.Add(Me.treeTypes)
        Me.Controls.Add(Me.cmdReflect)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Reflection Test"
        Me.ResumeLayout(False)

    End Sub

End Class
