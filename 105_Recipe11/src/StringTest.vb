' Joins a first and last name with a space, prints it, then waits for input.
Option Explicit On
Option Strict On

Public Module StringTest

 Sub Main()

  Dim txtFirstName As String = "Bill"
  Dim txtLastName As String = "Jones"
  Dim FullName As String

  ' With "Bill" and "Jones" this gives "Bill Jones".
  FullName = txtFirstName & " " & txtLastName ' & Vs +
  Console.WriteLine(FullName)
  Console.ReadLine()

 End Sub


End Module
