' Lists the local computer's services in a grid as soon as the window loads.
Imports System.ServiceProcess
Public Class Form1

    ''' <summary>
    ''' Entry point that runs the form's message loop until the window closes.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1())
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Update the grid to show all the services.
        gridServices.DataSource = ServiceController.GetServices
    End Sub

End Class
