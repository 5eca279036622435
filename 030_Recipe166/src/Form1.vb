Public Class Form1

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub cmdNoAuthenticate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoAuthenticate.Click
        'Create the proxy, and call the Web service.
        Dim Proxy As New localhost.AuthenticationTest
        ' No Credentials are set, so the request is sent anonymously.
        CallMethod(Proxy)

    End Sub

    Private Sub cmdAuthenticateCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuthenticateCurrent.Click
        'Create the proxy, assign the current security credentials, and call
        'the Web service.
        Dim Proxy As New localhost.AuthenticationTest
        ' DefaultCredentials carries the signed-in Windows user's identity, so the server sees
        ' that account without any typed password.
        Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
        CallMethod(Proxy)

    End Sub

    Private Sub cmdAuthenticateCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuthenticateCustom.Click
        'Create the proxy, assign the custom security credentials, and
        'call the Web service.
        Dim Proxy As New localhost.AuthenticationTest
        ' The text box values go in unchecked; empty fields still produce a credential.
        Proxy.Credentials = New _
         System.Net.NetworkCredential(txtUser.Text, txtPassword.Text)
        CallMethod(Proxy)

    End Sub

    Private Sub CallMethod(ByVal proxy As localhost.AuthenticationTest)
        'Call a method that is restricted based on the authentication or impersonation
        'settings of the Web service.
        Try
            MessageBox.Show("Benutzer: " & proxy.GetIISUser(), "Authentifizierung erfolgreich!")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Authentifizierung fehlgeschlagen!")
        End Try
    End Sub

End Class
