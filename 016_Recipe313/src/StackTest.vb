' Pushes three strings on a Stack, pops them last-in-first-out printing each with the remaining
' count, then waits for Enter.
Option Strict On

Imports System.Collections

Public Module StackTest

    Sub Main()

        Dim myStack As New Stack()

        myStack.Push("Element A")
        myStack.Push("Element B")
        myStack.Push("Element C")

        ' In umgekehrter Reihenfolge herausnehmen, bis der Stack leer ist.

        Dim element As String

        While myStack.Count > 0

            ' Pop returns Object, so Option Strict demands this explicit cast.
            element = CType(myStack.Pop(), String)
            Console.WriteLine("Abgerufen: " + element)
            Console.WriteLine(myStack.Count.ToString() + " Element(e) noch übrig.")

        End While

        Console.ReadLine()
    End Sub

End Module
