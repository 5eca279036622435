' Prints the current local date and time in a culture-independent format, then waits for Enter.
Imports System.Globalization

Public Module DateTest

    Public Sub Main()
        Dim formatter As IFormatProvider = DateTimeFormatInfo.InvariantInfo
        ' With invariant info, "G" gives month/day/year and 24-hour time whatever the machine's
        ' culture.
        Dim output As String = DateTime.Now.ToString("G", formatter)
        Console.WriteLine(output)

        Console.ReadLine()

    End Sub
End Module
