Public Module ArrayTest
	Sub Main()
		' declare each variable
		Dim a(,) as Integer
		Dim b(,,) as Integer
		Dim c() as String
		Dim d() as Integer
		Dim e(,,) as Integer
		Dim f(,) as Integer
		Dim g() as String

		' create a one dimensional array with 10 elements
		Dim oneD(9) as Integer
		' Valid indexes run 0 to 9; writing oneD(10) would throw an IndexOutOfRangeException.
		oneD(0) = 1
		oneD(1) = 2
		oneD(2) = 3
		oneD(3) = 4
		oneD(4) = 5
		oneD(5) = 6
		oneD(6) = 7
		oneD(7) = 8
		oneD(8) = 9
		oneD(9) = 10

		' d now references the oneD object
		d = oneD

		' create a string array with 4 elements
		ReDim g(3)
		g(0)="blue"
		g(1)="green"
		g(2)="pink"
		g(3)="yellow"

		' c now references the g object
		c = g

		' create a two dimensional array
		ReDim f(1,2)
		' The bounds are upper indexes, so f(1,2) holds 2 rows of 3 columns, 6 values.
		f(0,0) = 3
		f(0,1) = 2
		f(0,2) = 6
		f(1,0) = 9
		f(1,1) = 4
		f(1,2) = 6

		' a now references the f object
		a = f

		' This will display the number 2
		Console.WriteLine(a(0,1).ToString())

		' create a three dimensional array with 8 elements total
		ReDim e(1,1,1)
		e(0,0,0) = 3
		e(0,0,1) = 5
		e(0,1,0) = 2
		e(0,1,1) = 7
		e(1,0,0) = 0
		e(1,0,1) = 1
		e(1,1,0) = 9
		e(1,1,1) = 8

		' b now references the e object
		b = e

		' This will display the number 7
		Console.WriteLine(b(0,1,1).ToString())

		' Waits for Enter so the output stays visible.
		Console.ReadLine()
	End Sub
End Module
