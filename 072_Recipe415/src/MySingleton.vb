''' <summary>
''' Exposes one shared instance, built once by the private constructor, whose public MyData starts
''' as text holding a new GUID.
''' </summary>
Public Class MySingleton

    Public Shared ReadOnly Instance As New MySingleton
    Public MyData As String

    Private Sub New()
        MyData = "Instanz " & Guid.NewGuid().ToString
    End Sub

    Public Sub DoSomething()
    End Sub

End Class
