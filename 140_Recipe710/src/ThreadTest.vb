' Runs a busy loop on a second thread until Main sets its stop flag after a line of console input,
' or until nine minutes pass; Main then waits up to three seconds and aborts the thread if it
' still reports Running.
Imports System.Threading
Imports System

Public class Worker
    private _StopRequested as Boolean = false
    public sub RequestStop()
        _StopRequested = true
    end sub
    public sub DoWork()
        Dim startTime as DateTime = DateTime.Now()
        Dim Duration as TimeSpan
        Do while True
            if _StopRequested then exit do
            Duration = DateTime.Now().Subtract(startTime)
            ' Exits once more than nine minutes have passed since DoWork started, even without a
            ' stop request.
            if Duration.TotalMinutes > 9 then exit do
        Loop
    end sub
end class

Public Module ThreadTest
    <STAThread()> _
    public sub Main()
        Dim w as new Worker()
        Dim thWorker as Thread = new Thread(AddressOf w.DoWork)
        thWorker.Start()
        Console.WriteLine("Drücken Sie eine Taste, um einen Stopp anzufordern...")
        Console.ReadLine()
        w.RequestStop()
        thWorker.Join(TimeSpan.FromSeconds(3))
        If thWorker.ThreadState = ThreadState.Running then
            Console.WriteLine("Ein Abbruch war erforderlich.")
            thWorker.Abort()
        End If
        Console.WriteLine("Thread wurde gestoppt.")
        Console.ReadLine()
    end sub
End Module
