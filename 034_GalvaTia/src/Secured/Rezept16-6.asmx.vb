Imports System.Web.Services

<WebService(Namespace:="http://tempuri.org/")> _
Public Class AuthenticationTest
    Inherits System.Web.Services.WebService

    <WebMethod()> _
    Public Function GetIISUser() As String
        ' REMOTE_USER holds the name IIS authenticated for this request; it is empty when the
        ' request came in anonymously.
        Return Context.Request.ServerVariables("REMOTE_USER")
    End Function

    <WebMethod()> _
    Public Function GetCurrentUser() As String
        ' This is the Windows account the service code runs under, which can differ from the user
        ' IIS authenticated.
        Return System.Security.Principal.WindowsIdentity.GetCurrent().Name
    End Function

End Class
