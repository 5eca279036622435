''' <summary>
''' Holds an integer ID and two name strings in public fields, all set by the constructor.
''' </summary>
Public Class Kunde

    Public ID As Integer
    Public Vorname As String
    Public Nachname As String

    Sub New(ByVal idWert As Integer, ByVal vornameWert As String, ByVal nachnameWert As String)
        ID = idWert
        Vorname = vornameWert
        Nachname = nachnameWert
    End Sub

End Class
