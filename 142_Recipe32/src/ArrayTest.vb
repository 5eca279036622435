Public Module ArrayTest
    ''' <summary>
    ''' Prints 10, then 0. Preserve can only resize the last dimension, and ReDim without
    ''' Preserve zero-fills every element.
    ''' </summary>
    Public Sub Main()
        ' Create a two-dimensional array with 11 rows and 11 columns
        Dim ary(10, 10) As Integer
        ' Set the upper left corner of the array
        ary(0, 0) = 10

        ' Increase the size of the array with the ReDim statement
        ' 11 rows and 21 columns
        ReDim Preserve ary(10, 20)

        ' Display value of upper left corner
        Console.WriteLine(ary(0, 0))

        ' Create and lose array all in one statement
        ReDim ary(10, 30)
        ' Display value of upper left corner again
        Console.WriteLine(ary(0, 0))
        ' Keeps the output visible until Enter.
        Console.ReadLine()
    End Sub
End Module
