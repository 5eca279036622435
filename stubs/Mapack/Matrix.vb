' Stands in for the Mapack matrix library: a matrix of Double with the members the parts call.
Public Class Matrix

    Private _Data(,) As Double

    Public Sub New(ByVal rows As Integer, ByVal columns As Integer)
        _Data = New Double(rows - 1, columns - 1) {}
    End Sub

    Default Public Property Item(ByVal row As Integer, ByVal column As Integer) As Double
        Get
            Return _Data(row, column)
        End Get
        Set(ByVal value As Double)
            _Data(row, column) = value
        End Set
    End Property

    Public Function Multiply(ByVal value As Matrix) As Matrix
        Dim n As Integer = _Data.GetLength(1)
        If value._Data.GetLength(0) <> n Then Throw New ArgumentException("Matrix dimensions do not match.")
        Dim result As New Matrix(_Data.GetLength(0), value._Data.GetLength(1))
        For i As Integer = 0 To _Data.GetLength(0) - 1
            For j As Integer = 0 To value._Data.GetLength(1) - 1
                For k As Integer = 0 To n - 1
                    result(i, j) += _Data(i, k) * value(k, j)
                Next
            Next
        Next
        Return result
    End Function

    ' One line per row, the values separated by spaces.
    Public Overrides Function ToString() As String
        Dim text As New System.Text.StringBuilder()
        For i As Integer = 0 To _Data.GetLength(0) - 1
            For j As Integer = 0 To _Data.GetLength(1) - 1
                If j > 0 Then text.Append(" ")
                text.Append(_Data(i, j))
            Next
            If i < _Data.GetLength(0) - 1 Then text.AppendLine()
        Next
        Return text.ToString()
    End Function

End Class
