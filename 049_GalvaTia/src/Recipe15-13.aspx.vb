Imports System.Web.UI

Public Class Recipe15_13 : Inherits System.Web.UI.Page
    Protected WithEvents pnl As Global.System.Web.UI.WebControls.Panel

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
        Dim objControl As UserControl
        Dim objUserControl As UserControl1
        
        ' LoadControl builds the control from the markup, which fills lblMessage; the relative
        ' path resolves against this page's folder.
        objControl = CType(Page.LoadControl("UserControl1.ascx"), UserControl)
        objUserControl = CType(objControl, UserControl1)
        objUserControl.LabelText = "Ein dynamisches Benutzersteuerelement!" 'Expose via property
        ' Dynamic controls are not kept between requests, so this runs on every load, including
        ' postbacks.
        pnl.Controls.Add(objControl)

    End Sub

End Class
