Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Login, DoSomething and Logout run in this order on one proxy instance, so the protected call
    ''' falls between sign-in and sign-out.
    ''' </summary>
    Private Sub cmdSuccessful_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuccessful.Click
        Dim Proxy As New localhost.TicketTest()
        Dim Result As String
        Dim LoggedIn As Boolean

        ' Versucht, sich beim Service anzumelden
        LoggedIn = Proxy.Login("Me", "test")
        ' Zeigt eine passende Meldung an
        MessageBox.Show("Login-Ergebnis: " & LoggedIn.ToString())

        ' Versucht, die Web-Methode auszuführen
        Result = Proxy.DoSomething()
        ' Zeigt das Ergebnis an
        MessageBox.Show("DoSomething-Ergebnis: " & Result)

        'Meldet sich vom Service ab
        Proxy.Logout()
    End Sub

    ''' <summary>
    ''' The protected method is still called after the rejected login, so the second message shows
    ''' what DoSomething returns when the login failed.
    ''' </summary>
    Private Sub cmdFail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFail.Click
        Dim Proxy As New localhost.TicketTest()
        Dim Result As String
        Dim LoggedIn As Boolean

        ' Es wird versucht, sich an diesem Web-Service anzumelden
        LoggedIn = Proxy.Login("Me", "wrong")
        ' Zeigt eine passende Meldung an
        MessageBox.Show("Login-Ergebnis: " & LoggedIn.ToString())

        ' Versucht, die Web-Methode auszuführen.
        Result = Proxy.DoSomething()
        ' Zeigt das Ergebnis an.
        MessageBox.Show("DoSomething-Ergebnis: " & Result)

        ' Meldet sich vom Service ab
        Proxy.Logout()
    End Sub
End Class
