Public Module AsynchronousInvoke

#Region "Delegatedefinition"
    Public Delegate Function GetWeatherDelegate(ByVal cityName As String) As Single
#End Region

    Public Sub Main()

#Region "DelegateAsyncrounousInvokeStates"
        ' try to get results for New York in a separate thread
        Dim del1 As New GetWeatherDelegate(AddressOf GetWeather)
        ' wrap delegate object and state info (New York) 
        ' for use in Callback()
        Dim cbinfo1 As New GetWeatherAsyncCallInfo(del1, "New York")
        ' fire and forget this async function, send in cbinfo1
        del1.BeginInvoke("New York", AddressOf Callback, cbinfo1)

        ' try to get results for Tokyo in a separate thread
        Dim del2 As New GetWeatherDelegate(AddressOf GetWeather)
        ' wrap delegate object and state info (Tokyo) 
        ' for use in Callback()
        Dim cbinfo2 As New GetWeatherAsyncCallInfo(del2, "Tokyo")
        ' fire and forget this async function, send in cbinfo2
        del2.BeginInvoke("Tokyo", AddressOf Callback, cbinfo2)

        ' try to get results for Montreal in a separate thread
        Dim del3 As New GetWeatherDelegate(AddressOf GetWeather)
        ' wrap delegate object and state info (Montreal) 
        ' for use in Callback()
        Dim cbinfo3 As New GetWeatherAsyncCallInfo(del3, "Montreal")
        ' fire and forget this async function, send in cbinfo3
        del3.BeginInvoke("Montreal", AddressOf Callback, cbinfo3)

        Console.WriteLine("Warten... Drücken Sie zum Beenden eine Taste.")
        ' Returning from Main ends the process, and the pool threads are background threads, so
        ' results not yet printed are lost if Enter is pressed early.
        Console.ReadLine()

#End Region

    End Sub

#Region "GettheTemperature"
    Private Function GetWeather(ByVal cityName As String) As Single
        ' The upper bound of Next is exclusive, so the delay is 5 to 9 seconds and the temperature
        ' is 30 to 99.
        Dim temperature As New Random()
        ' delay our response to imitate a complicated task
        Delay(temperature.Next(5, 10))
        Return temperature.Next(30, 100)
    End Function
#End Region

#Region "DisplaytheresultsbacktotheUI"
    ''' <summary>
    ''' Runs on a thread-pool thread once each call finishes, so cities print in the order they
    ''' finish, not the order they started. EndInvoke must be called on the same delegate that began
    ''' the call. That is why the state object carries it. EndInvoke also rethrows any exception
    ''' from GetWeather.
    ''' </summary>
    Private Sub Callback(ByVal ar As IAsyncResult)
        ' get GetWeatherAsyncCallInfo object
        Dim cbinfo As GetWeatherAsyncCallInfo = CType(ar.AsyncState, GetWeatherAsyncCallInfo)
        ' get delegate object from object and
        ' call EndInvoke
        Dim temp As Single = cbinfo.AsyncInvoker.EndInvoke(ar)
        ' display information
        Console.WriteLine("Ergebnis für: " + cbinfo.CityName + " ist: " + temp.ToString())
    End Sub
#End Region

#Region "DelayFunction"
    Private Function Delay(ByVal seconds As Integer) As Integer
        ' record the start time
        Dim start As DateTime = DateTime.Now
        ' imitate a complicated task
        Dim elapsed As TimeSpan
        ' Busy-waits rather than sleeping, so one CPU stays busy for the whole delay.
        Do
            elapsed = DateTime.Now.Subtract(start)
        Loop While elapsed.TotalSeconds < seconds
        Return seconds
    End Function
#End Region

End Module


#Region "GetWeatherAsyncCallInfoclass"
''' <summary>
''' Passed as the async state so Callback gets both the city and the delegate it needs for
''' EndInvoke.
''' </summary>
Public Class GetWeatherAsyncCallInfo

    Private _AsyncInvoker As GetWeatherDelegate
    Private _CityName As String

    Public Property AsyncInvoker() As GetWeatherDelegate
        Get
            Return _AsyncInvoker
        End Get
        Set(ByVal value As GetWeatherDelegate)
            _AsyncInvoker = value
        End Set
    End Property


    Public Property CityName() As String
        Get
            Return _CityName
        End Get
        Set(ByVal value As String)
            _CityName = value
        End Set
    End Property


    Public Sub New(ByVal [delegate] As GetWeatherDelegate, ByVal cityQuery As String)
        ' hang onto state (city name)
        AsyncInvoker = [delegate]
        CityName = cityQuery
    End Sub
End Class
#End Region
