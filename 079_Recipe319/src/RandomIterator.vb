Imports System.Collections

Public Class RandomIterator
    Implements IEnumerable

    ' A collection to hold the wrapped random-order list
    Private Items As ArrayList = New ArrayList()

    ' Create a RandomIterator that will expose the elements 
    ' of an array in a random order. Optionally you can 
    ' pass a seed to the object, and the random list 
    ' generated will always be the same. Note that because 
    ' the seed has a default value, if you omit it, the seed  
    ' will default to zero and will not be used.
    Public Sub New(ByVal collection As IEnumerable, Optional ByVal seed As Integer = 0)

        ' Next's upper bound is exclusive, so Count + 1 lets each inserted item land in any slot,
        ' including after the last.
        Dim rnd As Random

        ' If we are given a seed, use it; otherwise 
        ' use a non-seeded random
        If seed = 0 Then
            rnd = New Random()
        Else
            rnd = New Random(seed)
        End If

        ' Cycle through the collection
        For Each Item As Object In collection

            ' Randomly insert each item into the iterator
            Items.Insert(rnd.Next(0, Items.Count + 1), Item)

        Next Item

    End Sub

    ' Implement IEnumerable to expose the list. Because we wrap
    ' the array list, the easiest way to do this is  
    ' simply to call the GetEnumerator of the array list
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' The order is fixed when the iterator is constructed, so enumerating the same instance
        ' again repeats it.
        Return Items.GetEnumerator()
    End Function

End Class
