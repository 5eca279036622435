' Builds a sentence by appending pieces to a StringBuilder, then prints it and waits for input.
Imports System.Text
Public Module StringTest

  Public Sub Main()
    Dim sentence As String = "The"
    ' Capacity 44 is the final length (3+16+11+14), so appends never need to grow the buffer.
    Dim builder As New StringBuilder(sentence, 44)
    builder.Append(" quick brown fox")
    builder.Append(" jumps over")
    builder.Append(" the lazy dog.")
    sentence = builder.ToString()
    Console.WriteLine(sentence)
    ' Waits for Enter so the console window stays open.
    Console.ReadLine()
  End Sub

End Module
