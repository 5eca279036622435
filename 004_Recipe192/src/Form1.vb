' A Windows form whose Explorer browser control opens a fixed start page when the form loads,
' while three buttons move back, forward or to the home page.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The STAThread attribute runs the form's message loop on a single-threaded apartment, which
    ''' the COM-based browser control requires.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Navigate to a page.
        Explorer.Navigate2("http://www.example-homepage.example")

    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click

        ' When history has no earlier page, GoBack throws, and the bare Catch shows a notice
        ' instead of crashing.
        Try
            Explorer.GoBack()

        Catch

            MessageBox.Show("Erste Seite erreicht!")

        End Try

    End Sub

    Private Sub cmdForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForward.Click

        ' GoForward likewise throws at the end of history, and the Catch reports it.
        Try
            Explorer.GoForward()

        Catch

            MessageBox.Show("Letzte Seite erreicht!")

        End Try

    End Sub

    Private Sub cmdHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHome.Click

        ' Go to the home page (as defined in IE).
        Explorer.GoHome()

    End Sub

End Class
