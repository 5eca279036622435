''' <summary>
''' Serializable name pair that Form1 puts on and reads from the clipboard.
''' </summary>
<Serializable()> Public Class PersonData

    Public Property FirstName As String
    Public Property LastName As String

    Public Sub New(ByVal firstName As String, ByVal lastName As String)
        Me.FirstName = firstName
        Me.LastName = lastName
    End Sub

End Class
