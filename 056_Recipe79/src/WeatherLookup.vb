''' <summary>
''' Simulates a slow weather query. Lookup blocks for a few seconds, picks a random temperature,
''' marks the instance completed, then raises WeatherLookupCompleted with the city, temperature and
''' the instance's Guid in the event args. Callers can instead poll IsCompleted and call GetResult.
''' The Guid lets a handler tell which lookup raised an event.
''' </summary>
Public Class WeatherLookupCompletedEventArgs
    Inherits EventArgs

    Private _CityName As String
    Private _Temperature As Single
    Private _TaskGuid As Guid

    Public ReadOnly Property CityName() As String
        Get
            Return _CityName
        End Get
    End Property
    Public ReadOnly Property Temperature() As Single
        Get
            Return _Temperature
        End Get
    End Property
    Public ReadOnly Property TaskGuid() As Guid
        Get
            Return _TaskGuid
        End Get
    End Property

    Public Sub New(ByVal cityName As String, _
                ByVal temperature As Single, _
                    ByVal taskGuid As Guid)
        _CityName = cityName
        _Temperature = temperature
        _TaskGuid = taskGuid
    End Sub

End Class


Public Class WeatherLookup

    Public Event WeatherLookupCompleted( _
        ByVal sender As Object, _
        ByVal e As WeatherLookupCompletedEventArgs)

    ''' <summary>
    ''' Created once per instance, so every event from this object carries the same id.
    ''' </summary>
    Private _Guid = Guid.NewGuid()
    Private _CityName As String
    Private _Temperature As Single
    Private _IsCompleted As Boolean = False
    
    Public ReadOnly Property CityName() As String
        Get
            Return _CityName
        End Get
    End Property
    Public ReadOnly Property Guid() As Guid
        Get
            Return _Guid
        End Get
    End Property

    Public Sub New(ByVal cityQuery As String)
        _CityName = cityQuery
    End Sub

    Public Sub Lookup()
        Dim generator As New Random
        ' The upper bound of Random.Next is exclusive, so the wait is 5 to 9 whole seconds.
        Delay(generator.Next(5, 10))

        ' Whole-number temperature from 30 to 99, stored as Single.
        _Temperature = generator.Next(30, 100)
        ' Set before raising the event, so a handler calling GetResult gets the value instead of
        ' an exception.
        _IsCompleted = True

        RaiseEvent WeatherLookupCompleted( _
            Me, _
                New WeatherLookupCompletedEventArgs( _
                    _CityName, _Temperature, _Guid))
    End Sub

    Public ReadOnly Property IsCompleted() As Boolean
        Get
            Return _IsCompleted
        End Get
    End Property
    Public Function GetResult() As Single
        If _IsCompleted Then
            Return _Temperature
        Else
            ' Reached whenever Lookup has not yet finished on this instance.
            Throw New InvalidOperationException("Not completed.")
        End If
    End Function

    Private Function Delay(ByVal seconds As Integer) As Integer
        Dim start As DateTime = DateTime.Now
        Dim span As TimeSpan
        ' Busy-waits on the clock, occupying the calling thread; with seconds = 7 it spins until 7
        ' seconds have elapsed.
        Do
            span = DateTime.Now.Subtract(start)
        Loop Until span.TotalSeconds >= seconds
        Return seconds
    End Function

End Class
