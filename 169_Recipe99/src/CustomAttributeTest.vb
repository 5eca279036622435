' Loads SampleAssembly.dll and prints a German report of every LegacyAttribute found on its types
' and their public members. Main walks the types and members, and ExamineAttributes filters each
' attribute array and prints the platform, migrator and date. Attributes are read with inherit set
' to False, so only directly declared ones count.
Imports System.Reflection
Imports CustomAttribute

Public Module CustomAttributeTest

    Sub Main()
        Console.WriteLine("Bericht über alten Code in SampleAssembly.dll")

        ' Load the assembly 
        Dim sampleAsm As Assembly = Assembly.LoadFrom("SampleAssembly.dll")

        ' Look for the class names first 
        Dim definedTypes As Type()
        definedTypes = sampleAsm.GetTypes()

        ' Enumerate the types
        Dim aType As Type
        For Each aType In definedTypes
            ' Look for the types themselves 
            ExamineAttributes(aType.GetCustomAttributes(False), aType.Name)

            ' Look for the members of the types 
            Dim Member As MemberInfo
            Dim typeMembers As MemberInfo()

            ' Without binding flags GetMembers returns only public members, so attributes on
            ' private members go unreported.
            typeMembers = aType.GetMembers()
            For Each Member In typeMembers
                ExamineAttributes(Member.GetCustomAttributes(False), Member.Name)
            Next
        Next

        ' Waits for Enter so the console window stays open after the report.
        Console.ReadLine()
    End Sub


    Private Sub ExamineAttributes(ByVal attributes As Object(), ByVal searchElement As String)
        For Each item As Object In attributes
            ' Other attribute types are skipped, and each LegacyAttribute instance on an element
            ' prints its own block.
            If TypeOf item Is LegacyAttribute Then
                Dim attrib As LegacyAttribute = CType(item, LegacyAttribute)
                Console.WriteLine()
                Console.WriteLine("Alte Komponente gefunden in " & searchElement)
                Console.WriteLine("Vorherige Plattform: " & _
                    attrib.PreviousPlatform.ToString())
                Console.WriteLine("Migration durchgeführt von: " & attrib.MigratedBy)
                Console.WriteLine("Migration erfolgte am: " & attrib.MigratedDate.ToShortDateString())
            End If
        Next
    End Sub
End Module
