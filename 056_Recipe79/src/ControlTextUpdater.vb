''' <summary>
''' Appends text to a control from any thread; a call from another thread is handed to the
''' control's own thread.
''' </summary>
Public Class ControlTextUpdater

    Private _Control As Control

    Public Sub New(ByVal control As Control)
        _Control = control
    End Sub

    Public Sub AddText(ByVal text As String)
        If _Control.InvokeRequired Then
            _Control.Invoke(New Action(Of String)(AddressOf AddText), text)
        Else
            _Control.Text &= text
        End If
    End Sub

End Class
