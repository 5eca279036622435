Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.IO

<WebService(Namespace:="http://tempuri.org/")> _
Public Class Rezept16_11
    Inherits System.Web.Services.WebService

#Region " Vom Web Services Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Der Aufruf ist für den ASP.NET-Webdienst-Designer erforderlich.
        InitializeComponent()

    End Sub

    'Für den Webdienst-Designer ist erforderlich
    Private components As System.ComponentModel.IContainer

    'HINWEIS: Die folgende Prozedur ist für den Webdienst-Designer erforderlich.
    'Sie kann mit dem Webdienst-Designer modifiziert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        'CODEGEN: Diese Prozedur ist für den Webdienst-Designer erforderlich.
        'Entfernen Sie keinesfalls den folgenden Code. Dieser kann mit dem Webdienst-Designer verändert werden.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' Priority is not set here, so the attribute reports 0.
    ''' </summary>
    <EventLogSoapExtensionAttribute(EventSource:="SOAPExtension"), _
    WebMethod()> Public Function DoSomething() As String
        Return "test"
    End Function

End Class


''' <summary>
''' This sample demonstrates how to implement and use a soap extension.
''' The soap extension intercepts the soap request and logs the intercepted
''' request in the event log.
''' </summary>
Public Class EventLogSoapExtension
    Inherits SoapExtension

    '' Place holders for the soap message stream
    '' before and after processing
    Private OldStream As Stream
    Private NewStream As Stream

    ''  This variable contains info about the location that the soap message
    '' was logged to the even log. (set in the attribute class)
    Private EventSource As String

    ''  In a non-normal application, you can confirm
    '' that you are in the right pipeline stage by using the
    '' property Stage of the SoapMessage parameter in the
    ''  ProcessMessage() method.
    ''  Here you save the stream coming into the extension
    Public Overrides Function ChainStream(ByVal stream As Stream) As Stream
        ' The framework passes its own stream and then works on the returned one. Keeping both
        ' lets ProcessMessage copy between the wire stream and this buffer.
        OldStream = stream
        NewStream = New MemoryStream
        Return NewStream
    End Function

    '' Retrieves data sent by the client (parameters)
    '' from the initial call of the methods
    Public Overloads Overrides Function GetInitializer(ByVal methodInfo As System.Web.Services.Protocols.LogicalMethodInfo, ByVal attribute As System.Web.Services.Protocols.SoapExtensionAttribute) As Object
        '' we want to save the info from the client to the server later
        '' so return the value from the attribute
        Return CType(attribute, EventLogSoapExtensionAttribute).EventSource
    End Function

    '' This is the overrided function from the SoapExtension class
    '' It does the same thing as the GetInitializer function above, but
    '' since we defined the EventSource directly in the attribute we don't
    '' need to do anything special in here.
    Overloads Overrides Function GetInitializer(ByVal serviceType As System.Type) As Object
        ' This overload serves extensions registered by type rather than by attribute. The empty
        ' string makes Initialize fall back to "SOAPExtension".
        Return ""
    End Function

    ''The initializer for this extension is ''the string that is contained in the ''member variable  EventSource from the GetInitializer() method 
    Public Overrides Sub Initialize(ByVal initializer As Object)

        '' Save the info from the attribute
        EventSource = CStr(initializer)

        '' If the client sent in a non-empty string, that name will be used
        '' (this is the case in the default setup)
        '' Otherwise, default to "SOAPExtension" for the EventLog name
        If EventSource = "" Then
            ' An empty attribute value, or the per-type initializer, ends up with this source
            ' name.
            EventSource = "SOAPExtension"
        End If
    End Sub


    ''  This checks the stage of the pipeline as described earlier.
    '' At the appropriate time, it sends off the stream to a function
    '' that will display it. Note that you are not allowed to change
    '' the logical contents of the stream.
    ''
    '' This example determines the best stage to
    '' make sure if you have soap format errors,
    '' the message is logged.
    ''
    Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)
        ' On the server the request arrives at BeforeDeserialize and the response leaves at
        ' AfterSerialize. The other two stages are intentionally empty.
        Select Case message.Stage
            Case SoapMessageStage.BeforeSerialize
            Case SoapMessageStage.AfterSerialize
                '' Ok, set the stream to the beginning and
                ''start reading from there
                NewStream.Position = 0

                '' Ok, buffer the stream so we can copy it 
                Dim strm As Stream
                strm = New MemoryStream

                ' Logging works on a separate copy, so afterwards only NewStream's position has to
                ' be reset.
                CopyStream(NewStream, strm)
                LogMessage(strm, message)
                ''  Reset the newstream position to the beginning
                NewStream.Position = 0
                ' Without this copy the serialized response stays in the memory buffer and never
                ' reaches the client. NewStream must be rewound first, as it is above.
                CopyStream(NewStream, OldStream)
            Case SoapMessageStage.BeforeDeserialize
                ' Incoming data sits only in OldStream, so it has to be moved into the buffer
                ' before anything can read or deserialize it.
                CopyStream(OldStream, NewStream)

                '' Ok, set the stream to the beginning and
                ''start reading from there

                NewStream.Position = 0

                '' Ok, buffer the stream so we can copy it 
                Dim strm As Stream
                strm = New MemoryStream
                CopyStream(NewStream, strm)
                LogMessage(strm, message)

                ' CopyStream and logging leave NewStream at its end. The deserializer reads from
                ' the current position, so it needs rewinding here.
                NewStream.Position = 0
            Case SoapMessageStage.AfterDeserialize
        End Select
    End Sub
    '' The LogMessage takes 2 args
    '' The messageContent is what we are displaying/logging
    '' at the time. Note: Don't try and change this
    '' contents since you will screw up the SOAP you are receiving/sending
    Private Sub LogMessage(ByVal messageContent As Stream, ByVal message As SoapMessage)
        Dim log As EventLog
        Dim strEventLog As String

        ' strEventLog starts as Nothing. VB string concatenation treats that as empty, so += works
        ' on first use.
        strEventLog += "Nachricht in: " & message.Stage.ToString & _
                    ControlChars.NewLine
        strEventLog += "Aktion: " & message.Action & ControlChars.NewLine
        strEventLog += "URL: " & message.Url & ControlChars.NewLine
        ' No line break follows the timestamp, so the message text starts on the same line.
        strEventLog += "Zeitpunkt: " & DateTime.Now.ToString

        ''This will be changed to the NewStream for Input
        ''or the OldStream for output
        messageContent.Position = 0
        Dim sr As New StreamReader(messageContent)
        strEventLog = strEventLog & sr.ReadToEnd

        ''  now we create the actualy  eventlog Application log
        ''  with the name of EventSource
        If Not (EventLog.SourceExists(EventSource)) Then
            ' The source is registered once under the Application log. Later calls find it and
            ' skip this step.
            EventLog.CreateEventSource(EventSource, "Application")
        End If

        ''  Ok, Now we add the soap message Message to the
        ''  event log
        log = New EventLog
        log.Source = EventSource
        log.WriteEntry(strEventLog)

    End Sub   '' Don't forget, you can't change the contents of the message

    Private Sub CopyStream(ByVal fromStream As Stream, ByVal toStream As Stream)
        Dim sr As New StreamReader(fromStream)
        Dim sw As New StreamWriter(toStream)
        ' WriteLine adds a line break after the content, so each copy is one newline longer than
        ' its source.
        sw.WriteLine(sr.ReadToEnd)
        ' The writer is flushed but not closed, because closing a StreamWriter also closes
        ' toStream, which later steps still use.
        sw.Flush()
    End Sub
End Class


''' <summary>
''' This class defines the EventLogSoapAttribute that can be tagged to a 
''' Web Method.
''' It calls a soap extension that is inherited from the Soap Extension.
''' </summary>
<AttributeUsage(AttributeTargets.Method)> _
Public Class EventLogSoapExtensionAttribute
    Inherits SoapExtensionAttribute

    ''  The following 2 variables define how the
    ''  attribute is used.  Here you can define your own
    ''  parameters and the initialize() function will
    '' be called after after the attribute is overrided.
    ''
    ''  The Priority classification is used to define the
    ''  SoapExtension Tags 0-100
    ''  100=Before serialization,
    ''  50=Called during Serialization
    ''  0=Called After Serialization,
    Private _Priority As Integer

    ''  _EventSource defines the name of the Soure of the Event log.
    Private _EventSource As String

    ''  overrided function to Retrive the Priority
    ''  This function is used to ensure the soap
    ''  extension is called at the correct stage
    Public Overrides Property Priority() As Integer
        Get
            Return _Priority
        End Get
        Set(ByVal Value As Integer)
            _Priority = Value
        End Set
    End Property

    ''  Property for users to specify the event log name
    Public Property EventSource() As String
        Get
            Return _EventSource
        End Get
        Set(ByVal Value As String)
            _EventSource = Value
        End Set
    End Property

    ''  This defines the type of SoapExtension we are attributing.
    Public Overrides ReadOnly Property ExtensionType() As System.Type
        Get
            ' The framework creates an instance of this type for each call to a method carrying
            ' the attribute.
            Return GetType(EventLogSoapExtension)
        End Get
    End Property
End Class
