Imports JScriptUtil

Public Module ExpressionTest
    Public Sub Main()
        ' Arithmetically this works out to 2 * 6 / 3 = 4.
        Dim testExpression As String = "2 * (5 + 1) / 3"
        Dim e As ExpressionEvaluator = New ExpressionEvaluator()

        ' Note that this script engine can only evaluate Strings, and always return a string.
        ' Other implementations may support evaluation of other expression types, such as
        ' numbers, dates, and boolean values.
        Dim result As String = e.Evaluate(testExpression)

        ' The expression text is echoed unchanged before the evaluator's string result.
        Console.WriteLine(testExpression & " = " & result)

        ' Wait
        Console.ReadLine()
    End Sub
End Module
