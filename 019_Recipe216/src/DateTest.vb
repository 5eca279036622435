Imports System

Public Module DateTest
  Public Sub Main()
    Dim aDate As DateTime
    Dim dateString As String

    ' Specify the custom format that matches the string to be parsed.
    dateString = "03/17/1977"
    ' Quoted slashes stay literal, so the current culture's date separator cannot break parsing.
    aDate = DateTime.ParseExact(dateString, "MM'/'dd'/'yyyy", Nothing)
    Console.WriteLine("Datum ausgewertet als: " & aDate.ToString())

    Console.ReadLine()
  End Sub
End Module
