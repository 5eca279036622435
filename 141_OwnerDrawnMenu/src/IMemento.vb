''' <summary>
''' Lets an object export its state as a Memento and restore it.
''' </summary>
Public Interface IMemento
    Function GetMemento() As Memento
    Sub SetMemento(ByVal memento As Memento)
End Interface
