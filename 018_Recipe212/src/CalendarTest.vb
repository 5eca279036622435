Imports System.Globalization

Public Module CalendarTest

    Public Sub Main()
        ' GregorianCalendar inherits from the abstract Calendar
        Dim greg As GregorianCalendar = New GregorianCalendar()

        ' The current era, so December 2004 AD is meant.
        Console.WriteLine("Tage im Dezember 2004: " & _
            greg.GetDaysInMonth(2004, 12, Calendar.CurrentEra).ToString())
        Console.WriteLine("Ist 2004 ein Schaltjahr? " & _
            greg.IsLeapYear(2004))
        Console.WriteLine("Tage in 2004: " & _
            greg.GetDaysInYear(2004))
        Console.WriteLine("Heute ist ein " & _
            greg.GetDayOfWeek(DateTime.Now).ToString())

        ' Waits for Enter so the console window stays open to read the output.
        Console.ReadLine()
    End Sub

End Module
