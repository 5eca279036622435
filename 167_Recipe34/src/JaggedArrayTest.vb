Imports System.Console
Imports System.Globalization

Public Module JaggedArrayTest

    Public Sub Main()

        Dim maxDays, i, j As Integer

        ' Feld für 12 Monate deklarieren:
        Dim days(11)() As Double
        ' Kalender erstellen:
        Dim myCalendar As New GregorianCalendar

        ' alle Monate des Jahres
        ' Deklarieren von double-Feldern mit einem Element für jeden Tag
        For i = 1 To 12

            ' aktuellen Monat zuweisen und Tage zählen:
            maxDays = myCalendar.GetDaysInMonth(2002, i, Calendar.CurrentEra)
            ' Feld für Anzahl der Tage in Monat erstellen:
            ReDim days(i - 1)(maxDays - 1)

        Next

        ' Werte ausgeben
        Dim month() As Double

        For Each month In days
            Write("Monat: ")
            ' Every element still holds the default 0, and values print with no separator, so
            ' January shows 31 zeros run together.
            For Each number As Double In month
                Write(number.ToString())
            Next
            WriteLine()
        Next
        WriteLine()

        ' Deklarieren und initialisieren eines Strings, der zwei Namen enthält
        Dim names() As String = {"blue", "green"}

        ' Deklarieren und initialisieren eines Integers, der sechs Zahlen enthält
        Dim numbers() As Integer = {1, 2, 3, 4, 5, 6}
        Dim ar(1) As Array
        ar(0) = names
        ar(1) = numbers

        Dim axisRow, axisColumn, arMaxSize As Integer

        ' Anzeige der Werte aller Arrays, ein Array pro Zeile
        For axisRow = 0 To ar.GetUpperBound(0)
            Write("Zeile " & axisRow.ToString() & ": ")
            ' Rows differ in length (2 and 6), so the bound is read for each row rather than once.
            For axisColumn = 0 To ar(axisRow).GetUpperBound(0)
                ' GetValue reads elements without knowing whether the row holds strings or
                ' integers.
                Write(ar(axisRow).GetValue(axisColumn).ToString() & " ")
            Next
            WriteLine()
        Next
        ' Waits for Enter so the console output stays visible.
        ReadLine()

    End Sub

End Module
