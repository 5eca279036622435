' Asks the user for a type name, resolves it with Type.GetType and prints that type's members
' through reflection. Shared fields, properties, events and methods are printed first, then
' constructors, then instance fields, properties, events and methods. Each group gets a dashed
' header and is passed to PrintMembers. The run stops early if the name is empty or cannot be
' resolved.
Imports System.Reflection

Public Module TestReflection

    Public Sub Main()
        Console.Write("Geben Sie den Namen des Typs an, den Sie mithilfe der " & _
                       "Reflektion untersuchen möchten: ")
        Dim Name As String = Console.ReadLine()
        Dim ReflectionType As Type

        ' An empty input skips the lookup, so ReflectionType stays Nothing and the check below
        ' reports the invalid name.
        If Name <> "" Then
            ' Type.GetType returns Nothing instead of throwing when the name is not found. The
            ' name must be namespace-qualified: "System.Int32" resolves, but "Int32" does not.
            ' Types outside the calling assembly and the core library also need their assembly
            ' name.
            ReflectionType = Type.GetType(Name)
        End If

        Console.WriteLine()

        If ReflectionType Is Nothing Then
            Console.WriteLine("Ungültiger Typ-Name.")
            Return
        End If


        ' Gibt Felder aus.

        Dim Fields As FieldInfo() = _
            ReflectionType.GetFields(BindingFlags.NonPublic Or _
                                     BindingFlags.Public Or _
                                     BindingFlags.Static)

        ' The shared-member queries include Static but not FlattenHierarchy, so shared members
        ' declared on base types are not listed.
        Console.WriteLine(New String("-"c, 79))
        Console.WriteLine("**** Freigegebene Felder ****")
        Console.WriteLine(New String("-"c, 79))
        PrintMembers(Fields)

        ' Gibt Eigenschaften aus.

        Dim Properties As PropertyInfo() = _
            ReflectionType.GetProperties(BindingFlags.NonPublic Or _
                                         BindingFlags.Public Or _
                                         BindingFlags.Static)
        Console.WriteLine(New String("-"c, 79))
        Console.WriteLine("**** Freigegebene Eigenschaften ****")
        Console.WriteLine(New String("-"c, 79))
        PrintMembers(Properties)

        ' Gibt Ereignisse aus.

        Dim Events As EventInfo() = _
            ReflectionType.GetEvents(BindingFlags.NonPublic Or BindingFlags.Public Or _
                                      BindingFlags.Static)
        Console.WriteLine(New String("-"c, 79))
        Console.WriteLine("**** Freigegebene Ereignisse ****")
        Console.WriteLine(New String("-"c, 79))
        PrintMembers(Events)

        ' Gibt Methode aus

        Dim Methods As MethodInfo() = _
            ReflectionType.GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or _
                                       BindingFlags.Static)
        ' GetMethods also returns the compiler-generated property accessors and event add/remove
        ' methods, such as get_Length.
        Console.WriteLine(New String("-"c, 79))
        Console.WriteLine("**** Freigegebene Methoden ****")
        Console.WriteLine(New String("-"c, 79))
        PrintMembers(Methods)

        ' Gibt Konstruktoren aus.

        Dim Constructors As ConstructorInfo() = _
            ReflectionType.GetConstructors(BindingFlags.Instance Or _
                                           BindingFlags.NonPublic Or _
                                           BindingFlags.Public)
        ' Only Instance is requested here, so a type's shared constructor does not appear.
        Console.WriteLine(New String("-"c, 79))
        Console.WriteLine("**** Konstruktoren ****")
        Console.WriteLine(New String("-"c, 79))
        PrintMembers(Constructors)

        ' Gibt Instanzenfelder aus.

        Fields = ReflectionType.GetFields(BindingFlags.Instance Or _
                                          BindingFlags.NonPublic Or _
                                          BindingFlags.Public)
        ' Unlike the shared queries, the instance queries also return inherited public and
        ' protected members.
        Console.WriteLine(New String("-"c, 79))
        Console.WriteLine("**** Instanzenfelder ****")
        Console.WriteLine(New String("-"c, 79))
        PrintMembers(Fields)

        ' Gibt Instanzeneigenschaften aus.

        Properties = ReflectionType.GetProperties(BindingFlags.Instance Or _
                                                 BindingFlags.NonPublic Or _
                                                 BindingFlags.Public)
        Console.WriteLine(New String("-"c, 79))
        Console.WriteLine("**** Instanzeneigenschaften ****")
        Console.WriteLine(New String("-"c, 79))
        PrintMembers(Properties)
        
        ' Gibt Instanzenereignisse aus.

        Events = ReflectionType.GetEvents(BindingFlags.Instance Or _
                                          BindingFlags.NonPublic Or _
                                          BindingFlags.Public)
        Console.WriteLine(New String("-"c, 79))
        Console.WriteLine("**** Instanzenereignisse ****")
        Console.WriteLine(New String("-"c, 79))
        PrintMembers(Events)

        ' Gibt Instanzenmethoden aus.

        Methods = ReflectionType.GetMethods(BindingFlags.Instance Or _
                                            BindingFlags.NonPublic Or _
                                            BindingFlags.Public)
        Console.WriteLine(New String("-"c, 79))
        Console.WriteLine("**** Instanzenmethoden ****")
        Console.WriteLine(New String("-"c, 79))
        PrintMembers(Methods)

        ' Waits for Enter so the console window stays open after the listing.
        Console.ReadLine()


    End Sub

    ''' <summary>
    ''' Takes any MemberInfo array, so the field, property, event, method and constructor arrays can
    ''' all be passed in unchanged.
    ''' </summary>
    Private Sub PrintMembers(ByVal members As MemberInfo())
        Dim member As MemberInfo

        For Each member In members
            ' ToString gives the member's signature text, for example "Int32 Length" for a
            ' property.
            Console.WriteLine(member.ToString())
        Next

        ' An empty group prints only this blank line below its header.
        Console.WriteLine()

    End Sub

End Module
