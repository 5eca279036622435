''' <summary>
''' Empty serializable base type; each subclass still needs its own Serializable attribute.
''' </summary>
<Serializable()> _
Public MustInherit Class Memento
End Class
