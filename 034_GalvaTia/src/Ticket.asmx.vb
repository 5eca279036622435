Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel

<WebService(Namespace:="http://tempuri.org/")> _
Public Class TicketTest
    Inherits System.Web.Services.WebService

#Region " Vom Webdienst-Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Der Aufruf ist für den ASP.NET-Webdienst-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Ihren eigenen Initialisierungscode nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Erforderlich für den ASP.NET-Webdienst-Designer
    Private components As IContainer

    'HINWEIS: Die folgende Prozedur ist für den ASP.NET-Webdienst-Designer erforderlich.
    'Das Bearbeiten mit dem Code-Editor des Webdienst-Designers ist möglich.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        'CODEGEN: Diese Prozedur ist für den ASP.NET-Webdienst-Designer erforderlich.
        'Entfernen Sie sie innerhalb des Designers nicht, sondern bearbeiten Sie sie mit dem Code-Editor.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
    Public Ticket As TicketHeader
    <WebMethod(), SoapHeader("Ticket", Direction:=SoapHeaderDirection.Out)> _
    Public Function Login(ByVal userName As String, ByVal password As String) As Boolean
        ' The one account that may log in is named in the site's Web.config.
        If (userName = System.Web.Configuration.WebConfigurationManager.AppSettings("TicketUser") AndAlso _
            password = System.Web.Configuration.WebConfigurationManager.AppSettings("TicketPassword")) Then
            Ticket = New TicketHeader()
            Ticket.Ticket = Guid.NewGuid()
            Application(Ticket.Ticket.ToString) = Ticket
            Return True
        Else
            Return False
        End If
    End Function
    <WebMethod(), SoapHeader("Ticket", Direction:=SoapHeaderDirection.InOut)> _
    Public Sub Logout()
        If Not Ticket Is Nothing Then
            Application(Ticket.Ticket.ToString) = Nothing
            Ticket.Ticket = Nothing
        End If
    End Sub
    <WebMethod(), SoapHeader("Ticket", Direction:=SoapHeaderDirection.In)> _
    Public Function DoSomething() As String
        If (IsAuthenticated()) Then
            Return "Erfolgreiche Authentifizierung"
        Else
            Return "Fehlgeschlagene Authentifizierung"
        End If
    End Function
    Private Function IsAuthenticated() As Boolean
        If Ticket Is Nothing Then
            Return False
        End If
        Dim auth As TicketHeader
        If (Application(Ticket.Ticket.ToString) Is Nothing) Then
            Return False
        End If
        auth = CType(Application(Ticket.Ticket.ToString), TicketHeader)
        If (auth.Ticket.CompareTo(Ticket.Ticket) = 0) Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
Public Class TicketHeader
    Inherits SoapHeader
    Public Ticket As Guid
End Class
