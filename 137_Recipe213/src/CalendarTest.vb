' Prints the French name of a weekday and of January from culture date data, then waits for Enter.
Imports System.Globalization

Public Module CalendarTest

#Region " Main "


   Sub Main()
      Dim oCultureInfo As CultureInfo = New CultureInfo("fr-FR")
      Dim oDateTimeFormatInfo As DateTimeFormatInfo
      Dim iDay As Integer = 1

      oDateTimeFormatInfo = oCultureInfo.DateTimeFormat

      ' DayOfWeek counts from Sunday as 0, so 1 gives Monday.
      Console.WriteLine(oDateTimeFormatInfo.GetDayName(CType(iDay, DayOfWeek)))
      ' Month numbers start at 1, so this is January.
      Console.WriteLine(oDateTimeFormatInfo.GetMonthName(1))
      Console.ReadLine()
   End Sub


#End Region

End Module
