Public Module DateTest

    Sub Main()

        Dim myDate As DateTime

        ' Get the Date for today.
        myDate = DateTime.Now

        ' Ex1: Output Very friendly Date
        Dim Ex1, Ex2, Ex3, Ex4 As String

        Ex3 = myDate.ToString("T")
        Dim shortDate As String = myDate.ToString("d")
        Ex2 = myDate.ToString("D")

        ' Ex4 : Output 12 - hour clock time with the offset from UTC, example: 01:30, GMT +01:00
        Ex4 = myDate.ToString("hh:mm, G\MT zzz")

        ' dddd is the full weekday name and yy a two-digit year, so no day number appears.
        Ex1 = myDate.ToString("dddd MMMM yy gg")

        ' print the output to the console window
        Console.WriteLine(Ex1)
        ' Waits for Enter so the console window stays open.
        Console.ReadLine()
    End Sub

End Module
