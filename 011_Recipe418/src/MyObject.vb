''' <summary>
''' Defers filling _Data until Data is first read; the getter checks IsInitialized and runs
''' Initialize once, so later reads return the stored value.
''' </summary>
Public Class MyObject

    Private IsInitialized As Boolean
    Sub New()
        IsInitialized = False
    End Sub

    Private _Data As String
    Public ReadOnly Property Data() As String
        Get
            If Not IsInitialized Then
                Initialize()
            End If
            Return _Data
        End Get
    End Property

    Private Sub Initialize()
        Console.WriteLine("Initialisiere Objekt.")
        _Data = "Data Value"
        ' Without this flag, every read of Data would re-run Initialize and print again.
        IsInitialized = True
    End Sub

End Class
