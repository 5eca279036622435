' Transforms an XML order file with an XSLT stylesheet into an HTML file.
Imports System.Xml.Xsl

Public Module TransformTest

    Public Sub Main()
        Dim oTrans As New XslTransform
        ' Relative paths resolve against the current working directory, not the project folder.
        oTrans.Load("..\..\orders.xslt")
        oTrans.Transform("..\..\orders.xml", "orders.html")
        Console.WriteLine("Datei 'orders.html' wurde erfolgreich geschrieben.")
        Console.ReadLine()

    End Sub

End Module
