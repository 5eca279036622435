Public Module StringTest
    <STAThread> _
    Public Sub Main()
        ' We will store the string in a variable a, and extract
        ' a substring from it using String.Substring() into b.
        Dim a, b As String
        ' Substring(0, 4) needs at least four characters; here it gives "Mary".
        a = "Mary Brown"
        ' Calling Substring(x,y) returns a substring of length y, starting from x
        b = a.Substring(0, 4)
        Console.WriteLine(b)
        ' Holds the window open until Enter.
        Console.ReadLine()
    End Sub
End Module
