Imports System.Web.UI.WebControls

Public MustInherit Class UserControl1 : Inherits System.Web.UI.UserControl
    Protected WithEvents lblMessage As Label

#Region " Web-Formular-Designer generierter Code "

    'Dieser Aufruf ist für den ASP.NET-Web-Formular-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Der ASP.NET-Web-Formular-Designer erfordert diesen Methodenaufruf.
        '  Der Code kann mit dem Code-Editor verändert werden.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        
    End Sub

    ''' <summary>
    ''' Reads and writes lblMessage directly, so the control must be created from its .ascx file; an
    ''' instance made with New leaves lblMessage Nothing.
    ''' </summary>
    Public Property LabelText() As String
        Get
            Return lblMessage.Text
        End Get
        Set
            lblMessage.Text = value
        End Set
    End Property
    
End Class
