''' <summary>
''' Compares two strings without regard to case, prints a German message if they match, then waits
''' for Enter.
''' </summary>
Public Module StringTest

  Public Sub Main()

    ' String vergleichen
    Dim string1 As String = "hello"
    Dim string2 As String = "hELLo"
    ' The True argument makes the comparison ignore case, so "hello" and "hELLo" compare as 0.
    If String.Compare(string1, string2, True) = 0 Then
      Console.WriteLine("Zeichenfolgen '" & string1 & "' '" & string2 & "' stimmen überein (unabhängig von der Groß-/Kleinschreibung).")
    End If

    Console.ReadLine()

  End Sub

End Module
