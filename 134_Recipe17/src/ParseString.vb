' <Snippet40>
' <Snippet1>
Imports System.Collections

' </Snippet40>

Public Module ParseString

    Sub Main()
        ' <Snippet30>
        Dim toSplit As String = _
            "However, the quick brown fox jumps over the lazy dog."
        ' Comma plus space in "However, the" produces an empty piece between them, which
        ' EnhancedSplit removes.
        Dim spacer As Char() = {" "c, "."c, ","c}
        Dim str As String
        Dim result As String() ' </Snippet30>
        ' <Snippet50>
        result = EnhancedSplit(toSplit, spacer)

        For Each str In result
            ' </Snippet50>
            ' <Snippet60>
            Console.WriteLine("Wort: " & str)
        Next str

        ' Waits for Enter so the console output stays visible.
        Console.ReadLine()
        ' </Snippet60>
    End Sub

    ' <Snippet20>
    Private Function EnhancedSplit( _
          ByVal stringToSplit As String, _
          ByVal Trennzeichen As Char()) _
          As String()

        ' Split leaves empty strings where separators touch or end the text, as after "dog.".
        Dim result As String() = stringToSplit.Split(Trennzeichen)
        Dim AList As New ArrayList()
        Dim element As String

        For Each element In result
            If element <> "" Then
                ' the appended string is no empty string
                AList.Add(element)
            End If
        Next element

        ' ToArray with the String type returns a typed array as Array, so CType casts it to
        ' String(); no words give an empty array.
        Return CType(AList.ToArray(GetType(String)), String())
    End Function
    ' </Snippet20>

End Module
' </Snippet1>
