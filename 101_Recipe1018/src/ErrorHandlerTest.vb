Public Module ErrorHandlerTest
  Sub Main()
    AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf UnhandledException
    Dim i As Integer
    ' i defaults to 0, so the integer division 0 \ 0 throws an uncaught DivideByZeroException.
    i = i \ i
  End Sub

  Private Sub UnhandledException _
(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
    Console.WriteLine("*** Ein Fehler ist aufgetreten. ***")
    Console.WriteLine(e.ExceptionObject.ToString)
    Console.WriteLine("*** Drücken Sie eine Taste, um das Programm zu beenden. ***")
    ' Waits for Enter so the message stays visible before the process ends.
    Console.ReadLine()
  End Sub
End Module
