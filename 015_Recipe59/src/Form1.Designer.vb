Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents treeFiles As System.Windows.Forms.TreeView
    Friend WithEvents lstFiles As System.Windows.Forms.ListBox
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.treeFiles = New System.Windows.Forms.TreeView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.lstFiles = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'treeFiles
        '
        Me.treeFiles.Dock = System.Windows.Forms.DockStyle.Left
        Me.treeFiles.ImageIndex = -1
        Me.treeFiles.Location = New System.Drawing.Point(5, 5)
        Me.treeFiles.Name = "treeFiles"
        Me.treeFiles.SelectedImageIndex = -1
        Me.treeFiles.Size = New System.Drawing.Size(276, 303)
        Me.treeFiles.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(281, 5)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 303)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'lstFiles
        '
        Me.lstFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFiles.IntegralHeight = False
        Me.lstFiles.Location = New System.Drawing.Point(284, 5)
        Me.lstFiles.Name = "lstFiles"
        Me.lstFiles.Size = New System.Drawing.Size(239, 303)
        Me.lstFiles.TabIndex = 2
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(528, 318)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstFiles, Me.Splitter1, Me.treeFiles})
        Me.DockPadding.Bottom = 10
        Me.DockPadding.Left = 5
        Me.DockPadding.Right = 5
        Me.DockPadding.Top = 5
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Browser"
        Me.ResumeLayout(False)

    End Sub

End Class
