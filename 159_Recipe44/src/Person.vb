' Holds a first and last name, orders people by last name then first name via IComparable, and
' copies them via ICloneable. Option Strict demands the explicit CType in CompareTo.
Option Strict On
Option Explicit On
Public Class Person
    Implements IComparable, ICloneable

    Private _Vorname As String
    Private _Nachname As String

    Public Property Vorname() As String
        Get
            Return _Vorname
        End Get
        Set(ByVal Value As String)
            _Vorname = Value
        End Set
    End Property

    Public Property Nachname() As String
        Get
            Return _Nachname
        End Get
        Set(ByVal Value As String)
            _Nachname = Value
        End Set
    End Property

    Public Sub New(ByVal vorname As String, ByVal nachname As String)
        MyBase.New()
        Me.Vorname = vorname
        Me.Nachname = nachname
    End Sub

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo

        ' TypeOf is False for Nothing too, so comparing with Nothing throws.
        If Not (TypeOf obj Is Person) Then
            Throw New ArgumentException("Objekt ist keine Person")
        End If

        Dim vergleichsgrad As Integer
        Dim anderePerson As Person = CType(obj, Person)

        vergleichsgrad = Nachname.CompareTo(anderePerson.Nachname)

        ' First names break ties only, e.g. Brenner vs Brenner falls through to Jonas vs Jonas,
        ' giving 0.
        If vergleichsgrad = 0 Then
            vergleichsgrad = Vorname.CompareTo(anderePerson.Vorname)
        End If

        Return vergleichsgrad

    End Function

    Public Function Clone() As Object Implements ICloneable.Clone
        ' A shallow copy; both name strings are shared with the original.
        Return MemberwiseClone()
    End Function
End Class
