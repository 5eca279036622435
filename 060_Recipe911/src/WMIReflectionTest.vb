' Prints, for each method of the WMI Win32_Printer class, a dashed banner with its name, the class
' that declares it, and the name and CIM type of every input and output parameter. Nothing is
' invoked: only method metadata is read. The program then waits for Enter before ending.
Imports System
Imports System.Management
Imports Microsoft.VisualBasic

Public Module WMIReflectionTest

    Public Sub Main()

        Dim [myClass] As ManagementClass
        ' This binds to the class definition rather than to any printer instance, so methods can
        ' be listed even when no printer exists.
        [myClass] = New ManagementClass("Win32_Printer")
        Dim myMethod As MethodData
        Dim oInParams As ManagementBaseObject
        Dim oOutParams As ManagementBaseObject

        For Each myMethod In [myClass].Methods
            Console.WriteLine(New String("-"c, 79))
            Console.WriteLine("**** " & myMethod.Name & " ****")
            Console.WriteLine(New String("-"c, 79))
            Console.WriteLine("Ursprung: " & myMethod.Origin)
            ' A method without input parameters yields Nothing here, which is why each parameter
            ' loop is guarded.
            oInParams = myMethod.InParameters
            Dim myProperty As PropertyData
            If Not (oInParams Is Nothing) Then
                For Each myProperty In oInParams.Properties
                    Console.WriteLine()
                    Console.WriteLine("InParam_Name: " & myProperty.Name)
                    Console.WriteLine("InParam_Type: " & _
                     myProperty.Type.ToString)
                Next
            End If
            oOutParams = myMethod.OutParameters
            If Not (oOutParams Is Nothing) Then
                For Each myProperty In oOutParams.Properties
                    Console.WriteLine()
                    Console.WriteLine("OutParam_Name: " & myProperty.Name)
                    Console.WriteLine("OutParam_Type: " & _
                     myProperty.Type.ToString)
                Next
            End If
            Console.WriteLine()
        Next

        ' Keeps the console window open until Enter is pressed.
        Console.ReadLine()
    End Sub
End Module
