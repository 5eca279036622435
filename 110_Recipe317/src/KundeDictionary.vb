''' <summary>
''' Wraps the inner Dictionary of DictionaryBase so Kunde objects are added, removed and read by
''' integer key; the getter casts stored values back with CType, and a duplicate key makes Add
''' throw.
''' </summary>
Public Class KundeDictionary
    Inherits System.Collections.DictionaryBase

    ' Kunden hinzufügen
    Public Sub Add(ByVal key As Integer, ByVal item As Kunde)
        Dictionary.Add(key, item)
    End Sub

    ' Kunden entfernen
    Public Sub Remove(ByVal key As Integer)
        Dictionary.Remove(key)
    End Sub

    ' Kunden über den Schlüssel ansprechen
    Default Public Property Item(ByVal key As Integer) As Kunde
        Get
            Return CType(Dictionary(key), Kunde)
        End Get
        Set(ByVal value As Kunde)
            Dictionary(key) = value
        End Set
    End Property

End Class
