Imports System.Drawing.Printing
Public Module PrinterListTest
  Public Sub Main()
    Dim ps As New PrinterSettings
    Dim i As String
    For Each i In PrinterSettings.InstalledPrinters
      Console.WriteLine(i)
      ps.PrinterName = i
      ' Reuses one settings object, so each printer name is checked before its lists are read.
      If ps.IsValid Then
        Dim j As PrinterResolution
        Dim k As PaperSize
        Console.WriteLine("Unterstützte Auflösungen:")
        For Each j In ps.PrinterResolutions
          Console.WriteLine("  " & j.ToString)
        Next
        Console.WriteLine()
        Console.WriteLine("Unterstützte Papiergrößen:")
        For Each k In ps.PaperSizes
          ' Lists only sizes whose Kind value is a named PaperKind member; any other numeric kind
          ' is skipped.
          If [Enum].IsDefined(k.Kind.GetType, k.Kind) Then
            Console.WriteLine("  " & k.ToString)
          End If
        Next
        Console.WriteLine()
      End If
    Next
    ' Keeps the console window open until Enter.
    Console.ReadLine()
  End Sub
End Module
