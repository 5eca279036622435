''' <summary>
''' Prints the shared MyData twice, showing the same GUID both times, then overwrites it and prints
''' the new value, all through one Instance.
''' </summary>
Module SingletonTest

    Sub Main()
        Console.WriteLine(MySingleton.Instance.MyData)
        Console.WriteLine(MySingleton.Instance.MyData)
        Console.WriteLine()

        Console.WriteLine("MyData ändern.")
        MySingleton.Instance.MyData = "Etwas anderes."

        Console.WriteLine(MySingleton.Instance.MyData)
        Console.ReadLine()
    End Sub

End Module
