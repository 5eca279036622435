''' <summary>
''' Serializable snapshot of a menu entry's text, foreground colour and background colour. The
''' constructor sets all three through the properties. Binary serialization stores the three private
''' backing fields, so renaming them changes the stored form.
''' </summary>
<Serializable()> _
Public Class ColoredMenuItemMemento
    Inherits Memento
    ' Für die Eigenschaften Speichervariablen bereitstellen
    Private _ForeColor As Color
    Public Property ForeColor() As Color
        Get
            Return _ForeColor
        End Get
        Set(ByVal Value As Color)
            _ForeColor = Value
        End Set
    End Property
    Private _BackColor As Color
    Public Property BackColor() As Color
        Get
            Return _BackColor
        End Get
        Set(ByVal Value As Color)
            _BackColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Text may be Nothing, since neither the constructor nor the setter checks it.
    ''' </summary>
    Private _Text As String
    Public Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
        End Set
    End Property

    ' Konstruktor
    Public Sub New(ByVal text As String, ByVal foreColor As Color, ByVal backColor As Color)
        Me.Text = text
        Me.ForeColor = foreColor
        Me.BackColor = backColor
    End Sub
End Class
