Public Module StringTest

    Public Sub Main()

        'These statements set the value of the string variable text1
        '   to a long string and output it to the screen.
        Dim text1 As String
        text1 = "The quick brown fox jumps over the lazy dog. " & _
           "The quick brown fox jumps over the lazy dog. " & _
           "The quick brown fox jumps over the lazy dog. "
        Console.WriteLine(text1)

        'These statements replace any occurrence of the string "brown"
        '   in the string variable text1 with the string "blue". The result
        ' of the replacement is assigned to the variable text2. 
        Dim text2 As String
        ' Matching is case-sensitive, and text1 stays unchanged because strings are immutable; all
        ' three "brown"s become "blue".
        text2 = text1.Replace("brown", "blue")

        Console.WriteLine(text2)
        ' Blocks until Enter so the window stays open.
        Console.ReadLine()
    End Sub
End Module
