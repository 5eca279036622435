Imports System.Web.Services

Namespace GalvaTia

<WebService(Namespace:="http://tempuri.org/")> _
Public Class SessionTest
    Inherits System.Web.Services.WebService

#Region " Web Services Designer Generated Code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Web Services Designer.
        InitializeComponent()

    End Sub

    'Required by the Web Services Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Web Services Designer
    'It can be modified using the Web Services Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        'CODEGEN: This procedure is required by the Web Services Designer
        'Do not modify it using the code editor.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' EnableSession must stay True on both methods; without it Session is Nothing and indexing it
    ''' fails.
    ''' </summary>
    <WebMethod(enableSession:=True)> _
    Public Sub SetString(ByVal data As String)
        ' Key must match the one GetString reads.
        Session("Data") = data
    End Sub

    <WebMethod(enableSession:=True)> _
    Public Function GetString() As String
        ' CStr(Nothing) yields Nothing, so a session with no earlier SetString call gets Nothing
        ' back.
        Return CStr(Session("Data"))
    End Function

End Class

End Namespace
