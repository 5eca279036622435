' Lists every installed printer's name. For each printer whose settings are valid, it also lists
' the supported resolutions and paper sizes, reusing one PrinterSettings object by reassigning its
' printer name.
Imports System.Drawing.Printing
Public Module PrinterListTest
  Public Sub Main()
    Dim ps As New PrinterSettings
    Dim printerName As String
    For Each printerName In PrinterSettings.InstalledPrinters
      Console.WriteLine(printerName)
      ps.PrinterName = printerName
      If ps.IsValid Then
        Dim resolution As PrinterResolution
        Dim paperSize As PaperSize
        Console.WriteLine("Unterstützte Auflösungen:")
        For Each resolution In ps.PrinterResolutions
          Console.WriteLine("  " & resolution.ToString)
        Next
        Console.WriteLine()
        Console.WriteLine("Unterstützte Papiergrößen:")
        For Each paperSize In ps.PaperSizes
          ' Skips paper sizes whose Kind value has no named PaperKind member.
          If [Enum].IsDefined(paperSize.Kind.GetType, paperSize.Kind) Then
            Console.WriteLine("  " & paperSize.ToString)
          End If
        Next
        Console.WriteLine()
      End If
    Next
    ' Waits for Enter so the output stays visible.
    Console.ReadLine()
  End Sub
End Module
