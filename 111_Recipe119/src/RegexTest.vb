' Prints each ddd-ddd-dddd phone number found in a sample sentence, with its named area-code
' group.
Imports System.Text.RegularExpressions

Public Module RegexTest

    Sub Main()

        ' The named group captures only the first three digits, e.g. 416 from 416-777-2222.
        Dim myRegEx As New Regex("(?<Vorwahl>\d{3})-\d{3}-\d{4}")
        Dim myMatch As Match
        Dim findMatches As MatchCollection

        Dim myString As String = _
       "Marcy (416-777-2222) rief gestern John an, unter 010-999-2222."

        findMatches = myRegEx.Matches(myString)

        For Each myMatch In findMatches
            Console.WriteLine("Vollständige Übereinstimmung: " & myMatch.Value)
            Console.WriteLine("Vorwahl:  " & myMatch.Groups("Vorwahl").Value)
        Next

        Console.ReadLine()

    End Sub

End Module
