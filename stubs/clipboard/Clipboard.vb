' Stands in for System.Windows.Forms.Clipboard's SetDataObject, which under Mono registers no format for a plain
' object: the object goes on Mono's clipboard wrapped in a DataObject, under its type's name, as Windows does it.
Public Class Clipboard
    Public Shared Sub SetDataObject(data As Object)
        System.Windows.Forms.Clipboard.SetDataObject(If(TypeOf data Is IDataObject, data, New DataObject(data)))
    End Sub

    Public Shared Function GetDataObject() As IDataObject
        Return System.Windows.Forms.Clipboard.GetDataObject()
    End Function
End Class
