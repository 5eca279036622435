' Runs this form as the application's main window and shows a message box whenever Button1 is
' clicked.
Partial Public Class DerivedForm

    Public Shared Sub Main()
        ' Application.Run blocks until this form closes, and then Main returns.
        Application.Run(New DerivedForm)
    End Sub

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Overloads Sub Button1_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles Button1.Click
        MessageBox.Show("Ereignis")
    End Sub
End Class
