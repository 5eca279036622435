''' <summary>
''' Represents a rational number as two public integer fields, with arithmetic that cross-multiplies
''' operands and then reduces the result through Normalize. Normalize works on a clone, moves a
''' negative denominator's sign to the numerator, and divides both parts by the greatest common
''' divisor. Equality and ordering compare the Double values from GetDouble, so 1/2 and 2/4 count as
''' equal.
''' </summary>
Public Class Fraction
  Implements ICloneable, IComparable

  Public Numerator As Integer
  Public Denominator As Integer

  Public Sub New(ByVal numerator As Integer, ByVal denominator As Integer)
    Me.Numerator = numerator
    Me.Denominator = denominator
  End Sub

  Public Function Add(ByVal fraction As Fraction) As Fraction
    ' Cross-multiplies over a common denominator: 1/2 + 1/3 gives (3 + 2)/6 = 5/6.
    Return (New Fraction(Me.Numerator * fraction.Denominator + _
                         fraction.Numerator * Me.Denominator, _
                         Me.Denominator * fraction.Denominator)). _
                 Normalize()
  End Function

  Public Function Subtract(ByVal fraction As Fraction) As Fraction
    Return (New Fraction(Me.Numerator * fraction.Denominator - _
                         fraction.Numerator * Me.Denominator, _
                         Me.Denominator * fraction.Denominator)). _
                 Normalize()
  End Function

  Public Function Multiply(ByVal fraction As Fraction) As Fraction
    Return (New Fraction(Me.Numerator * fraction.Numerator, _
                         Me.Denominator * fraction.Denominator)). _
                 Normalize()
  End Function

  Public Function DivideBy(ByVal fraction As Fraction) As Fraction
    ' Multiplies by the reciprocal, so a zero-numerator divisor yields a zero denominator, which
    ' Normalize leaves unreduced.
    Return (New Fraction(Me.Numerator * fraction.Denominator, _
                         Me.Denominator * fraction.Numerator)). _
                 Normalize()
  End Function

  Public Function Normalize() As Fraction
    Dim number As Fraction = CType(Me.Clone(), Fraction)
    ' 0/4 stays 0/4 and any x/0 is returned without reduction.
    If number.Numerator = 0 Or number.Denominator = 0 Then
      Return number
    End If
    ' Keeps the denominator positive: 3/-6 becomes -3/6, then GCD 3 reduces it to -1/2.
    If number.Denominator < 0 Then
      number.Denominator *= -1
      number.Numerator *= -1
    End If
    ' GCD works on absolute values, so n is positive and the signs survive the division.
    Dim n As Integer = GCD(number.Numerator, number.Denominator)
    number.Numerator \= n
    number.Denominator \= n
    Return number
  End Function

  Private Function GCD(ByVal x As Integer, ByVal y As Integer) As Integer
    x = Math.Abs(x)
    y = Math.Abs(y)
    Dim d As Integer
    ' Euclid's loop: GCD(12, 18) steps through (18, 12), (12, 6), (6, 0) and returns 6.
    While y <> 0
      d = x Mod y
      x = y
      y = d
    End While
    Return x
  End Function

  Public Function GetDouble() As Double
    Dim number As Fraction = CType(Me.Clone(), Fraction).Normalize()
    ' VB's / is floating-point division, so 1/3 yields about 0.333 rather than 0.
    Return number.Numerator / number.Denominator
  End Function

  Public Overloads Function Equals(ByVal obj As Object) As Boolean
    If TypeOf obj Is Fraction Then
      Dim fraction As Fraction = CType(obj, Fraction)
      Return Me.GetDouble() = fraction.GetDouble()
    End If
    Return False
  End Function

  Public Overloads Shared Function Equals(ByVal objA As Object, _
                                          ByVal objB As Object) As Boolean
    ' Returns False unless both arguments are Fractions, even when both are Nothing.
    If Not TypeOf objA Is Fraction Or Not TypeOf objB Is Fraction Then
      Return False
    End If
    Dim fractionA As Fraction = CType(objA, Fraction)
    Dim fractionB As Fraction = CType(objB, Fraction)
    Return fractionA.GetDouble() = fractionB.GetDouble()
  End Function

  Public Overrides Function ToString() As String
    Return Me.Numerator.ToString + "/" + Me.Denominator.ToString
  End Function

  Public Function Clone() As Object Implements System.ICloneable.Clone
    Return New Fraction(Me.Numerator, Me.Denominator)
  End Function

  Public Function CompareTo(ByVal obj As Object) As Integer _
    Implements System.IComparable.CompareTo
    ' A non-Fraction argument compares as equal, returning 0.
    If Not TypeOf obj Is Fraction Then
      Return 0
    End If
    Dim fraction As Fraction = CType(obj, Fraction)
    Return Me.GetDouble().CompareTo(fraction.GetDouble())
  End Function
End Class
