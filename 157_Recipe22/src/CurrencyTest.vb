''' <summary>
''' Prints one decimal price three ways under the current culture: as currency, as scientific
''' notation with two decimals, and as a grouped number. It then waits for Enter before exiting.
''' </summary>
Public Module CurrencyTest
    Public Sub Main()

        Dim price As Decimal = 12345.6

        Dim currencyString As String = price.ToString("C")
        Console.WriteLine(currencyString)

        Dim scientificString As String = price.ToString("E2")
        Console.WriteLine(scientificString)

        Dim numberString As String = price.ToString("N")
        Console.WriteLine(numberString)

        Console.ReadLine()
    End Sub
End Module
