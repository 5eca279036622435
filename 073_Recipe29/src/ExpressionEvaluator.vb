Namespace Global.JScriptUtil

    ''' <summary>
    ''' Evaluates a script expression and returns its result as text.
    ''' </summary>
    Public Class ExpressionEvaluator

        Public Function Evaluate(ByVal expression As String) As String
            Return New Jint.Engine().Evaluate(expression).ToString()
        End Function

    End Class

End Namespace
