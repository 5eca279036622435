''' <summary>
''' Stellt eine komplexe Zahl dar.
''' </summary>
Public Class ComplexNumber
    Implements ICloneable, IComparable

    ' Konstruktor
    ''' <summary>
    ''' Initialisiert eine Instanz der <see cref="ComplexNumber" />-Klasse.
    ''' </summary>
    ''' <param name="real">Der Realteil.</param>
    ''' <param name="imaginary">Der imaginäre Teil.</param>
    Public Sub New(ByVal real As Double, ByVal imaginary As Double)
        MyBase.New()

        Me.Real = real
        Me.Imaginary = imaginary
    End Sub

    ''' <summary>
    ''' The fields are public and can be changed, but every arithmetic method returns a new instance
    ''' and leaves both operands unchanged.
    ''' </summary>
    Public Real As Double
    Public Imaginary As Double

    ' Additionsmethoden
    ''' <summary>
    ''' Addiert die komplexe Zahl zu der aktuellen komplexen Zahl.
    ''' </summary>
    ''' <param name="complexNumber">Die komplexe Zahl, welche hinzugefügt werden soll.</param>
    ''' <returns>Die Summe der komplexen Zahlen.</returns>
    Public Function Add(ByVal complexNumber As ComplexNumber) As ComplexNumber
        Return New ComplexNumber(Me.Real + complexNumber.Real, Me.Imaginary + complexNumber.Imaginary)
    End Function

    ''' <summary>
    ''' Addiert eine reelle Zahl zu der aktuellen komplexen Zahl.
    ''' </summary>
    ''' <param name="real">Die reelle Zahl, welche hinzugefügt werden soll.</param>
    ''' <returns>Die Summe der komplexen Zahlen.</returns>
    Public Function Add(ByVal real As Double) As ComplexNumber
        Return New ComplexNumber(Me.Real + real, Me.Imaginary)
    End Function

    ' Subtraktionsmethoden
    ''' <summary>
    ''' Subtrahiert eine komplexe Zahl von der aktuellen komplexen Zahl.
    ''' </summary>
    ''' <param name="complexNumber">Die komplexe Zahl, welche subtrahiert werden soll.</param>
    ''' <returns>Die Differenz der komplexen Zahlen.</returns>
    Public Function Subtract(ByVal complexNumber As ComplexNumber) As ComplexNumber
        Return New ComplexNumber(Me.Real - complexNumber.Real, Me.Imaginary - complexNumber.Imaginary)
    End Function

    ''' <summary>
    ''' Subtrahiert eine reelle Zahl von der aktuellen komplexen Zahl.
    ''' </summary>
    ''' <param name="real">Die reelle Zahl, welche subtrahiert werden soll.</param>
    ''' <returns>Die Differenz der komplexen Zahlen.</returns>
    Public Function Subtract(ByVal real As Double) As ComplexNumber
        Return New ComplexNumber(Me.Real - real, Me.Imaginary)
    End Function

    ' Multiplikationsmethoden
    ''' <summary>
    ''' Multipliziert eine komplexe Zahl mit der aktuellen komplexen Zahl.
    ''' </summary>
    ''' <param name="complexNumber">Die komplexe Zahl, mit welcher multipliziert werden soll.</param>
    ''' <returns>Das Produkt aus der komplexen Zahlen.</returns>
    Public Function Multiply(ByVal complexNumber As ComplexNumber) As ComplexNumber
        Dim a As Double = Me.Real
        Dim b As Double = Me.Imaginary
        Dim x As Double = complexNumber.Real
        Dim y As Double = complexNumber.Imaginary

        ' (a+bi)(x+yi) = (ax-by) + (ay+bx)i. Example: (3+3i)(1-4i) gives 3+12 = 15 and -12+3 = -9,
        ' so 15-9i.
        Return New ComplexNumber((a * x) - (b * y), (a * y) + (b * x))
    End Function

    ''' <summary>
    ''' Multipliziert eine reelle Zahl mit einer komplexen Zahl.
    ''' </summary>
    ''' <param name="real">Die reelle Zahl, mit welcher multipliziert werden soll.</param>
    ''' <returns>Das Produkt der reellen und komplexen Zahl.</returns>
    Public Function Multiply(ByVal real As Double) As ComplexNumber
        Return New ComplexNumber(Me.Real * real, Me.Imaginary * real)
    End Function

    ' Divisionsmethoden
    ''' <summary>
    ''' Dividiert eine komplexe Zahl durch eine andere.
    ''' </summary>
    ''' <param name="complexNumber">Die komplexe Zahl, durch welche dividiert werden soll.</param>
    ''' <returns>Der Quotient aus den komplexen Zahlen.</returns>
    Public Function DivideBy(ByVal complexNumber As ComplexNumber) As ComplexNumber
        Dim a As Double = Me.Real
        Dim b As Double = Me.Imaginary
        Dim x As Double = complexNumber.Real
        Dim y As Double = complexNumber.Imaginary

        ' Multiplying by the conjugate of the divisor leaves this real denominator. Example: 1-4i
        ' gives 1+16 = 17.
        Dim modulusSquared As Double = (x * x) + (y * y)

        ' A zero divisor gives Infinity or NaN parts rather than an exception, because this is
        ' Double division. Example: (15-9i)/(1-4i) gives 51/17 = 3 and 51/17 = 3, so 3+3i.
        Return New ComplexNumber(((a * x) + (b * y)) / modulusSquared, ((b * x) - (a * y)) / modulusSquared)
    End Function

    ''' <summary>
    ''' Dividiert eine komplexe Zahl durch eine reelle Zahl.
    ''' </summary>
    ''' <param name="real">Die reelle Zahl, durch welche dividiert werden soll.</param>
    ''' <returns>Der Quotient aus der komplexen und reellen Zahl.</returns>
    Public Function DivideBy(ByVal real As Double) As ComplexNumber
        ' A zero divisor gives Infinity or NaN parts here too, not an exception.
        Return New ComplexNumber(Me.Real / real, Me.Imaginary / real)
    End Function

    ' Methoden für den Wertegleichheitstest
    ''' <summary>
    ''' Bestimmt, ob die angegebene komplexe Zahl gleich der aktuellen komplexen Zahl ist.
    ''' </summary>
    ''' <param name="obj">Die mit der aktuellen komplexen Zahl zu vergleichende komplexe Zahl.</param>
    ''' <returns><c>true</c> Wenn die angegebene komplexe Zahl gleich der aktuellen komplexen Zahl ist, oder <c>false</c></returns>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If Not TypeOf obj Is ComplexNumber Then
            Return False
        End If

        Dim complexNumber As ComplexNumber = CType(obj, ComplexNumber)
        ' The Doubles are compared exactly, so results that differ only by rounding are not equal,
        ' and a NaN part never equals itself.
        Return (Me.Real = complexNumber.Real) And (Me.Imaginary = complexNumber.Imaginary)
    End Function

    ''' <summary>
    ''' Bestimmt, ob die angegebenen Objekte Werte desselben Typs besitzen
    ''' </summary>
    ''' <param name="objA">Die erste zu vergleichende komplexe Zahl</param>
    ''' <param name="objB">Die zweite zu vergleichende komplexe Zahl</param>
    ''' <returns><c>true</c> Wenn die angegebenen komplexen Zahle gleich sind, oder <c>false</c></returns>
    Public Shared Overloads Function Equals(ByVal objA As Object, ByVal objB As Object) As Boolean
        If Not TypeOf objA Is ComplexNumber Or Not TypeOf objB Is ComplexNumber Then
            Return False
        End If

        Dim complexNumberA As ComplexNumber = CType(objA, ComplexNumber)
        Dim complexNumberB As ComplexNumber = CType(objB, ComplexNumber)

        Return (complexNumberA.Real = complexNumberB.Real) And (complexNumberA.Imaginary = complexNumberB.Imaginary)
    End Function

    ' Gibt den Modulus zurück
    ''' <summary>
    ''' Gibt den Modulus der aktuellen komplexen Zahl zurück.
    ''' </summary>
    ''' <returns>Der Modulus der aktuellen komplexen Zahl.</returns>
    Public Function GetModulus() As Double
        ' Example: 3+4i gives Sqrt(9+16) = 5.
        Return Math.Sqrt(Math.Pow(Me.Real, 2) + Math.Pow(Me.Imaginary, 2))
    End Function

    ' Gibt den quadratischen Modulus zurück
    ''' <summary>
    ''' Gibt den quadratischen Modulus der aktuellen komplexen Zahl zurück.
    ''' </summary>
    ''' <returns>Der quadratische Modulus der aktuellen komplexen Zahl.</returns>
    Public Function GetModulusSquared() As Double
        ' Example: 3+4i gives 25. No square root is taken.
        Return Math.Pow(Me.Real, 2) + Math.Pow(Me.Imaginary, 2)
    End Function

    ' Gibt das Argument zurück
    ''' <summary>
    ''' Gibt das Argument der aktuellen komplexen Zahl zurück
    ''' </summary>
    ''' <returns>Das Argument der aktuellen komplexen Zahl.</returns>
    Public Function GetArgument() As Double
        ' Atan2 takes the imaginary part first and returns radians from -π to π. It uses the signs
        ' of both parts to pick the quadrant, and 0+0i gives 0.
        Return Math.Atan2(Me.Imaginary, Me.Real)
    End Function

    ' Gibt die komplex Konjugierte zurück
    ''' <summary>
    ''' Gibt die komplex Konjugierte der aktuellen komplexen Zahl zurück.
    ''' </summary>
    ''' <returns>Die komplex Konjugierte der aktuellen komplexen Zahl.</returns>
    Public Function GetConjugate() As ComplexNumber
        Return New ComplexNumber(Me.Real, -Me.Imaginary)
    End Function

    Public Overrides Function ToString() As String
        ' The format is "real, imaginaryi", for example "18, -6i". The numbers follow the current
        ' culture's formatting.
        Return Me.Real.ToString() & ", " & Me.Imaginary.ToString() & "i"
    End Function

#Region " ICloneable methods "
    ' Diese Methode erstellt ein Objekt das unabhängig von allen Änderungen am Original ist.
    ''' <summary>
    ''' Erstellt eine Kopie der aktuellen komplexen Zahle.
    ''' </summary>
    ''' <returns>Eine neue <see cref="ComplexNumber" /> welche eine Kopie dieser Instanz darstellt.</returns>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' This returns a separate instance, so later changes to the public fields of either object
        ' do not affect the other.
        Return New ComplexNumber(Me.Real, Me.Imaginary)
    End Function
#End Region

#Region " IComparable methods "


    ' Mittels der Methode IComparable.CompareTo(ComplexNumber) können Objekte unterschiedlichen Typs verglichen werden
    ' Das Ergebnis dieses Methodenaufrufes kann als Übergabeparameter in den Array.Sort or ArrayList.Sort Methoden verwendet werden.
    ''' <summary>
    ''' Vergleicht, ob die aktuelle komplexe Zahl kleiner, gleich oder grösser als ein bestimmtes Objekt ist.
    ''' </summary>
    ''' <param name="obj">Ein Objekt.</param>
    ''' <returns>Ein 32-Bit vorzeichenbehaftete Integer-Zahl, der anzeigt, ob das aktuelle Objekt kleiner, gleich oder grösser als das 'obj'-Objekt ist.</returns>
    Public Function CompareTo(ByVal obj As Object) As Int32 Implements System.IComparable.CompareTo
        If Not TypeOf obj Is ComplexNumber Then
            Return 0
        End If

        Dim complexNumber As ComplexNumber = CType(obj, ComplexNumber)

        ' This orders by modulus only, so 3+4i and 5+0i compare as 0 even though Equals returns
        ' False for them.
        Return Me.GetModulus.CompareTo(complexNumber.GetModulus)
    End Function

#End Region

End Class
