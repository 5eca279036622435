Public Class Form1

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu

    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Neue ColoredMenuItems hinzufügen
        Dim ColorItem1 As New ColoredMenuItem("Blue", Color.White, Color.Blue)
        Dim ColorItem2 As New ColoredMenuItem("Green", Color.White, Color.Green)
        Dim ColorItem3 As New ColoredMenuItem("Lavender", Color.White, Color.Lavender)
        Dim ColorItem4 As New ColoredMenuItem("Crimson", Color.White, Color.Crimson)

        mnuColors.MenuItems.AddRange(New MenuItem() {ColorItem1, ColorItem2, ColorItem3, ColorItem4})
    End Sub

    Private Sub cmdSerialize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSerialize.Click
        ' Variablen für Serialisierung deklarieren
        Dim BF As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim MenuFile As New System.IO.FileStream("MyMenuItem.dat", System.IO.FileMode.OpenOrCreate)
        ' The count is stored as one byte, so more than 255 entries make CByte throw an
        ' OverflowException.
        MenuFile.WriteByte(CByte(mnuColors.MenuItems.Count))

        ' Objekt serialisieren
        For Each TempMenuItem As ColoredMenuItem In mnuColors.MenuItems
            ' Every entry must be a ColoredMenuItem; any other MenuItem in mnuColors throws an
            ' InvalidCastException here.
            Dim TempMemento As ColoredMenuItemMemento = CType(TempMenuItem.GetMemento(), ColoredMenuItemMemento)
            BF.Serialize(MenuFile, TempMemento)
        Next

        ' Stream schließen
        MenuFile.Close()

        ' Aktuelle Daten entfernen
        mnuColors.MenuItems.Clear()
    End Sub

    Private Sub cmdDeserialize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeserialize.Click
        ' Variablen für Serialisierung deklarieren
        Dim BF As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        ' Nur die erwarteten Typen zulassen
        BF.Binder = New MementoBinder()

        ' Aktuelle Daten entfernen und Serialisierung öffnen
        ' The file is opened first, so a missing file throws while the menu still holds its entries.
        Dim MenuFile As New System.IO.FileStream("MyMenuItem.dat", System.IO.FileMode.Open)
        mnuColors.MenuItems.Clear()

        ' Objekt wiederherstellen
        Dim NumberOfItems As Integer = MenuFile.ReadByte()
        For i As Integer = 1 To NumberOfItems
            ' Mementos come back in the order they were written, one per counted entry.
            Dim RestoreMemento As ColoredMenuItemMemento = CType(BF.Deserialize(MenuFile), ColoredMenuItemMemento)
            mnuColors.MenuItems.Add(New ColoredMenuItem(RestoreMemento))
        Next

        ' Stream schließen
        MenuFile.Close()

    End Sub

    ' Lässt beim Deserialisieren nur die Typen des Memento-Objekts zu
    Private Class MementoBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Only the memento and Color types are resolved and the assembly name is ignored; any
        ''' other type aborts deserialization.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(ColoredMenuItemMemento).FullName Then Return GetType(ColoredMenuItemMemento)
            If typeName = GetType(Color).FullName Then Return GetType(Color)
            Throw New System.Runtime.Serialization.SerializationException("Unerwarteter Typ: " & typeName)
        End Function
    End Class

End Class
