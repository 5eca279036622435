Partial Class Form1
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents gridServices As System.Windows.Forms.DataGrid

    ' Die Methode zur Darstellung des Dialogfeldes wird durch den Form-Designer
    ' unterstützt. Zum Anpassen verwenden Sie bitte den Form-Designer.
    Private Sub InitializeComponent()
        Me.gridServices = New System.Windows.Forms.DataGrid
        CType(Me.gridServices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridServices
        '
        Me.gridServices.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.gridServices.CaptionVisible = False
        Me.gridServices.DataMember = ""
        Me.gridServices.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gridServices.Location = New System.Drawing.Point(8, 8)
        Me.gridServices.Name = "gridServices"
        Me.gridServices.Size = New System.Drawing.Size(276, 248)
        Me.gridServices.TabIndex = 0
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.gridServices)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Windows Dienste"
        CType(Me.gridServices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
