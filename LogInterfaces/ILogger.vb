''' <summary>
''' A contract for anything that logs one text message at a time.
''' </summary>
Public Interface ILogger
    Sub Log(ByVal message As String)
End Interface
