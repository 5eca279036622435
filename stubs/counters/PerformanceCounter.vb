' Stands in for System.Diagnostics.PerformanceCounter, whose RemoveInstance Mono does not implement; the counter stays
' Mono's. Mono keeps custom counters inside the process and can't drop an instance's record, so RemoveInstance clears
' the instance's value and releases the counter.
Public Class PerformanceCounter
    Private ReadOnly counter As System.Diagnostics.PerformanceCounter

    Public Sub New(categoryName As String, counterName As String, instanceName As String, [readOnly] As Boolean)
        counter = New System.Diagnostics.PerformanceCounter(categoryName, counterName, instanceName, [readOnly])
    End Sub

    Public Function Increment() As Long
        Return counter.Increment()
    End Function

    Public Sub RemoveInstance()
        counter.RawValue = 0
        counter.Close()
    End Sub
End Class
