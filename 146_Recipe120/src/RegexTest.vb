' Reorders each month/day/year date in a sample sentence into day-month-year form via named regex
' groups, printing the text before and after.
Imports System
Imports System.Text.RegularExpressions


Module RegexTest
    Sub Main()

        Dim re As Regex = New Regex("(?<month>\d{1,2})/(?<day>\d{1,2})/(?<year>\d{2,4})")

        Dim s As String = "Das heutige Datum ist 12/30/03, und gestern war der 12/29/03."
        Console.WriteLine("Vorher: " + s)
        ' Every match is replaced, so 12/30/03 becomes 30-12-03 and 12/29/03 becomes 29-12-03.
        s = re.Replace(s, "${day}-${month}-${year}")
        Console.WriteLine("Nachher:  " + s)

        Console.ReadLine()
    End Sub
End Module
