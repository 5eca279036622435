Imports System.Threading

Public Module ThreadTest

  <STAThread()> _
  Public Sub Main()

    ' Erzeugen der Threadobjekte
    Dim threadA As Thread = New Thread(AddressOf Task)
    Dim threadB As Thread = New Thread(AddressOf Task)

    ' Names are set before Start, so each thread's first output already shows its name.
    threadA.Name = "Thread A"
    threadB.Name = "Thread B"

    ' beide Threads starten
    threadA.Start()
    threadB.Start()

    Console.WriteLine("Zum vorzeitigen Beenden Taste drücken...")
    Console.ReadLine()

    ' Wenn der Benutzer die Eingabetaste drückt und die Threads
    ' noch nicht beendet sind, müssen sie beendet werden.
    If threadA.IsAlive Then
      threadA.Abort()
    End If
    If threadB.IsAlive Then
      threadB.Abort()
    End If
  End Sub


  ' Die gemeinsame Funktion
  Private Sub Task()
    Dim x As Integer
    ' Output of both threads interleaves in no fixed order.
    For x = 1 To 5
      Console.WriteLine(Thread.CurrentThread.Name & " bei: " & x.ToString())
      Delay(1)
    Next
    Console.WriteLine(Thread.CurrentThread.Name & " fertig")
  End Sub


  ' Verzögern um x Sekunden ... aktives Warten
  Private Function Delay(ByVal seconds As Integer) As Integer
    Dim startTime As Date = DateTime.Now
    Dim runTime As TimeSpan
    ' Spins on the CPU instead of sleeping, comparing wall-clock DateTime.Now, so a system clock
    ' change shortens or lengthens the wait.
    Do
      runTime = DateTime.Now.Subtract(startTime)
    Loop While (runTime.TotalSeconds < seconds)
    Return seconds
  End Function

End Module
