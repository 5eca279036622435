' Carries an order's code and client name as a serializable object with a parameterless
' constructor, so an XML message formatter can rebuild it from a queued message body.
Imports System.Messaging
<Serializable()> _
Public Class OrderMessage
    Private _OrderCode As String
    Public Property OrderCode() As Object
        Get
            Return _OrderCode
        End Get
        Set(ByVal Value As Object)
            ' Any assigned value is converted to a string here, so the getter always returns a
            ' String.
            _OrderCode = CStr(Value)
        End Set
    End Property

    Private _ClientName As String
    Public Property ClientName() As String
        Get
            Return _ClientName
        End Get
        Set(ByVal Value As String)
            _ClientName = Value
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Sub New(ByVal code As String, ByVal client As String)
        OrderCode = code
        ClientName = client
    End Sub
End Class
