' Ruft die Proxys aus 076 auf: Rezept16-11.asmx und, mit Cookies fuer die Sitzung, Rezept16-7.asmx.
Module Module1
    Sub Main()
        Dim service As New Recipe_16_11.localhost.Rezept16_11()
        Console.WriteLine("DoSomething: " & service.DoSomething())

        Dim session As New Recipe_16_7.localhost.SessionTest()
        session.CookieContainer = New System.Net.CookieContainer()
        Console.Write("Text: ")
        session.SetString(Console.ReadLine())
        Console.WriteLine("GetString: " & session.GetString())
    End Sub
End Module
