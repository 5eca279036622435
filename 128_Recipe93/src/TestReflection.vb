' Uses reflection to get the Type object for XmlDocument, prints its name, namespace, assembly and
' kind, then waits for Enter.
Imports System.Xml
Imports System.Reflection

Public Module TestReflection
    Sub Main()
        ' Holt das Type-Objekt für einen Typ
        Dim t As Type 
        t = GetType(XmlDocument)

        ' Anzeige verschiedener Informationen
        Console.WriteLine("Typ-Name: " + t.Name)
        Console.WriteLine("Namespace: " + t.Namespace)
        Console.WriteLine("Assembly: " & t.Assembly.FullName)
        ' Only the first matching branch prints; XmlDocument is a class, so the first applies.
        If t.IsClass Then
            Console.WriteLine("Es ist eine Klasse")
        ElseIf t.IsValueType Then
            Console.WriteLine("Es ist eine Struktur")
        ElseIf t.IsInterface Then
            Console.WriteLine("Es ist eine Schnittstelle")
        ElseIf t.IsEnum Then
            Console.WriteLine("Es ist eine Enumeration")
        End If
        ' Keeps the console open until Enter is pressed.
        Console.ReadLine()
    End Sub
End Module
