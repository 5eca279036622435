''' <summary>
''' Menu entry drawn in its own colors, whose state is saved and restored through
''' ColoredMenuItemMemento.
''' </summary>
Public Class ColoredMenuItem
    Inherits MenuItem
    Implements IMemento

    ' Eigenschaften hinzufügen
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

    ' Konstruktor
    Public Sub New(ByVal text As String, ByVal foreColor As Color, ByVal backColor As Color)
        Me.Text = text
        Me.ForeColor = foreColor
        Me.BackColor = backColor
        ' Without OwnerDraw the menu never calls OnMeasureItem or OnDrawItem, and the colors are
        ' ignored.
        Me.OwnerDraw = True
    End Sub

    ' Meldet Höhe und Breite des aktuellen Menüelements, wenn das Menü
    '	angezeigt wird.
    Protected Overrides Sub OnMeasureItem(ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim ItemFont As New Font("Tahoma", 8, FontStyle.Bold)
        ' Adds 5 pixels of padding, so text measuring 40 by 13 gives an entry of 45 by 18.
        e.ItemHeight = CInt(e.Graphics.MeasureString(Me.Text, ItemFont).Height) + 5
        e.ItemWidth = CInt(e.Graphics.MeasureString(Me.Text, ItemFont).Width) + 5
        ItemFont.Dispose()
    End Sub

    ' Überschreibt die Zeichenlogik für das aktuelle Menüelement.
    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)

        ' Drei Informationen benötigt: Standardfarbe, Standardhintergrundfarbe und ausgewählte
        ' Zustandsbits
        Dim ForeColorBrush As Brush
        Dim BackColorBrush As Brush

        ' Selected is a bit flag, so it is tested with And against the combined state.
        If CBool(e.State And DrawItemState.Selected) Then
            ' Element ist ausgewählt.  Hintergrund und Vordergrund umkehren.
            ForeColorBrush = New SolidBrush(Me.BackColor)
            BackColorBrush = New SolidBrush(Me.ForeColor)
        Else
            ' Element ist nicht ausgewählt.  Verwenden Sie die richtigen Farben.
            ForeColorBrush = New SolidBrush(Me.ForeColor)
            BackColorBrush = New SolidBrush(Me.BackColor)
        End If

        ' Hintergrund ausfüllen.  Verwenden Sie e.Bounds, um zu bestimmen, welcher
        '	Bereich gefüllt wird.
        e.Graphics.FillRectangle(BackColorBrush, e.Bounds)
        ' Must match the font in OnMeasureItem, or the text no longer fits the measured size.
        Dim ItemFont As New Font("Tahoma", 8, FontStyle.Bold)
        ' Text mit Standardvordergrundfarbe zeichnen
        e.Graphics.DrawString(Me.Text, ItemFont, ForeColorBrush, e.Bounds.Left + 7, e.Bounds.Top + 3)
        ItemFont.Dispose()
        ForeColorBrush.Dispose()
        BackColorBrush.Dispose()
    End Sub

    ' Implementierung für die Schnittstellenmethode
    Public Function GetMemento() As Memento Implements IMemento.GetMemento
        ' Ein Memento-Objekt erzeugen und zurückgeben
        Return New ColoredMenuItemMemento(Me.Text, Me.ForeColor, Me.BackColor)
    End Function

    ' Implementierung für die Schnittstellenmethode
    Public Sub SetMemento(ByVal memento As Memento) Implements IMemento.SetMemento
        ' Aktuellen Zustand anhand des Memento-Objekts festlegen
        Dim TempMemento As ColoredMenuItemMemento = CType(memento, ColoredMenuItemMemento)
        ' The cast above throws an InvalidCastException unless the memento is a
        ' ColoredMenuItemMemento.
        Me.ForeColor = TempMemento.ForeColor
        Me.BackColor = TempMemento.BackColor
        Me.Text = TempMemento.Text
    End Sub

    ' Konstruktor für das Memento-Objekt
    Public Sub New(ByVal memento As ColoredMenuItemMemento)
        ' Goes through the main constructor so restored entries also get OwnerDraw set.
        MyClass.New(memento.Text, memento.ForeColor, memento.BackColor)
    End Sub

End Class
