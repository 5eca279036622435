''' <summary>
''' Follows the dispose pattern: public Dispose calls the overridable Dispose(Boolean) with True,
''' then suppresses finalization.
''' </summary>
Public Class MyDisposableClass
    Implements IDisposable

    Public Sub Dispose() _
        Implements System.IDisposable.Dispose

        Dispose(True)

        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose( _
                ByVal disposing As Boolean)

        ' True means the call came through the public Dispose, where managed resources may be
        ' released.
        If disposing Then
        End If

    End Sub

End Class
