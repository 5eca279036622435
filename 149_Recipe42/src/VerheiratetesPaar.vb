''' <summary>
''' Clone gives a copy whose two partners are separate objects rather than ones shared with the
''' original couple.
''' </summary>
Public Class VerheiratetesPaar
    Implements ICloneable

    '' <summary>
    '' Definitionen variabler Namen
    '' </summary>
    Private _PartnerA As Person
    Private _PartnerB As Person

    ' <summary>
    ' Deklaration der öffentlichen Eigenschaften
    ' </summary>
    Public Property PartnerA() As Person
        Get
            Return _PartnerA
        End Get
        Set(ByVal Value As Person)
            _PartnerA = Value
        End Set
    End Property

    Public Property PartnerB() As Person
        Get
            Return _PartnerB
        End Get
        Set(ByVal Value As Person)
            _PartnerB = Value
        End Set
    End Property

    ' <summary>
    ' Konstruktor
    ' </summary>
    Public Sub New(ByVal partnerA As Person, ByVal partnerB As Person)
        ' Übergabe der öffentlichen Eigenschaften zu den nichtöffentlichen 
        ' Variablen an partnerA und PartnerB 
        Me.PartnerA = partnerA
        ' Only the references are stored, so the caller's Person objects and this couple's
        ' partners are the same objects.
        Me.PartnerB = partnerB
    End Sub

    ' <summary>
    '  Einrichtung der Clone-Subroutine des implementierten ICloneable-
    ' Schnittstellenobjekts
    ' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone

        ' Definiert ein temporärwert. Da das VerheiratetesPaar-Objekt sowohl als Parameter als auch als 
        ' Rückgabewert dieser Funktion verwendet wird, 
        ' wird es so definiert, als sei es das zurückgegebene Objekt.
        Dim temp As VerheiratetesPaar

        ' Erstellt das Objekt und wandelt es in ein VerheiratetesPaar-Objekt um
        temp = CType(MemberwiseClone(), VerheiratetesPaar)
        ' Klont jedes dedizierte Objekt
        temp.PartnerA = CType(temp.PartnerA.Clone(), Person)
        ' Like PartnerA above, this replaces the reference that MemberwiseClone copied with a
        ' clone of its own; a partner that is Nothing makes Clone throw a NullReferenceException.
        temp.PartnerB = CType(temp.PartnerB.Clone(), Person)

        ' Gibt die einzigartige Kopie zurück
        Return temp
    End Function
End Class
