''' <summary>
''' Prints the four colors twice in random order, building a new unseeded RandomIterator for each
''' pass, then waits for Enter.
''' </summary>
Public Module RandomIterationTest

    Public Sub Main()
        Dim Colors As String() = {"blue", "green", "pink", "yellow"}

        Dim Color As String

        For Each Color In New RandomIterator(Colors)
            Console.WriteLine(Color)
        Next

        Console.WriteLine()

        For Each Color In New RandomIterator(Colors)
            Console.WriteLine(Color)
        Next

        ' Keeps the console open until a line is entered.
        Console.ReadLine()

    End Sub

End Module
