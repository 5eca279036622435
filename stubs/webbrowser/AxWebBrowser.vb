' Stands in for the ActiveX web browser control AxSHDocVw.AxWebBrowser, which Mono can't host. It renders no page and
' fetches nothing: it keeps the history of the addresses it is sent to and shows the current one; going back or forward
' past either end throws a COMException as the control does. The home page is WWW_HOME's, else about:blank.
Namespace Global.AxSHDocVw
    Public Class AxWebBrowser
        Inherits System.Windows.Forms.Label
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly history As New System.Collections.Generic.List(Of String)
        Private current As Integer = -1

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub Navigate2(url As Object)
            history.RemoveRange(current + 1, history.Count - current - 1)
            history.Add(CStr(url))
            Visit(history.Count - 1)
        End Sub

        Public Sub GoBack()
            Visit(current - 1)
        End Sub

        Public Sub GoForward()
            Visit(current + 1)
        End Sub

        Public Sub GoHome()
            Navigate2(If(System.Environment.GetEnvironmentVariable("WWW_HOME"), "about:blank"))
        End Sub

        Private Sub Visit(index As Integer)
            If index < 0 OrElse index >= history.Count Then Throw New System.Runtime.InteropServices.COMException("Unspecified error", &H80004005)
            current = index
            Text = history(index)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
