Public Module StringTest
    Sub Main()
        Dim Str As String
        Dim CharArray() As Char
        Dim RetString As String

        'copies the string to the character array

        Str = "The quick brown fox jumps over the lazy dog."
        ' Strings are immutable, so Array.Reverse needs this separate array.
        CharArray = Str.ToCharArray()


        'reverses the order of the array
        Array.Reverse(CharArray)

        'takes the character array back to a string
        RetString = New String(CharArray, 0, CharArray.Length)
        Console.WriteLine(RetString)
        ' Waits for Enter so the window stays open.
        Console.ReadLine()
    End Sub

End Module 
