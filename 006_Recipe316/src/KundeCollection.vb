''' <summary>
''' Defines Kunde, a plain record of an integer ID and two names, and KundeCollection, a
''' CollectionBase subclass whose Add, Remove and indexer take and return Kunde items stored in the
''' inherited List.
''' </summary>
Public Class Kunde
    Public ID As Integer
    Public Vorname, Nachname As String

    Public Sub New(ByVal id As Integer, ByVal vorname As String, ByVal nachname As String)
        Me.ID = id
        Me.Vorname = vorname
        Me.Nachname = nachname
    End Sub
End Class

Public Class KundeCollection
    Inherits System.Collections.CollectionBase

    Public Sub Add(ByVal item As Kunde)
        Me.List.Add(item)
    End Sub

    Public Sub Remove(ByVal index As Integer)
        ' Indexes outside 0 to Count - 1 throw before RemoveAt; on an empty collection Count - 1
        ' is -1, so every index throws.
        If index > Count - 1 Or index < 0 Then Throw New ArgumentOutOfRangeException("Kein Element unter dem angegebenen Index.")
        Me.List.RemoveAt(index)
    End Sub

    Default Public Property Item(ByVal index As Integer) As Kunde
        Get
            ' Converts the stored Object back to Kunde for the typed result.
            Return CType(List(index), Kunde)
        End Get
        Set(ByVal Value As Kunde)
            List(index) = Value
        End Set
    End Property

End Class
