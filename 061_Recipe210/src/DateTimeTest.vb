' Prints the current local date and time and its weekday, then waits for Enter before exiting.
Imports System

Public Module DateTimeTest

    Public Sub Main()

        ' Wichtige Membervariablen abrufen
        Dim fullDateTime As DateTime = DateTime.Now
        Console.WriteLine("Das Tagesdatum ist: " + fullDateTime.ToString)
        ' Enum ToString gives the member name such as Monday, not a localized weekday name.
        Console.WriteLine("Es ist ein " + fullDateTime.DayOfWeek.ToString)

        Console.ReadLine()

    End Sub

End Module
