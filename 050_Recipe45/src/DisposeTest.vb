''' <summary>
''' Disposes one instance explicitly, then only drops the reference to a second, leaving its cleanup
''' to the garbage collector.
''' </summary>
Module DisposeTest

    Public Sub Main()
        Dim oClass1 As New MyDisposableClass()

        oClass1.Dispose()

        Dim oClass2 As New MyDisposableClass()

        ' Dispose is never called here; the object merely becomes unreachable.
        oClass2 = Nothing

        Console.WriteLine()
        Console.WriteLine("Drücken Sie eine Taste... und Sie werden sehen, wie die " & _
                          "zweite Instanz freigegeben wird.")
        Console.ReadLine()
    End Sub
End Module
