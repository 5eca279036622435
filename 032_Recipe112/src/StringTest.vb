''' <summary>
''' Builds two tab-separated label-and-text lines into one string, prints it, then waits for input.
''' </summary>
Public Module StringTest

Sub Main()

    Dim strLoopTest As String
  
    strLoopTest = "Beschreibung:" & vbTab & _
      "Dies ist die erste Zeile."
    strLoopTest &= vbNewLine
    strLoopTest &= "Beschreibung:" & vbTab
    strLoopTest &= "Dies ist die zweite Zeile."

    Console.WriteLine(strLoopTest)

    ' Blocks until Enter, keeping the console window open so the output stays visible.
    Console.ReadLine()

End Sub

End Module
