Imports System.Reflection

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub cmdReflect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReflect.Click

        ' Dialog zum Auswählen der Assembly anzeigen
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Assemblies (*.dll;*.exe) | *.dll;*.exe"

        ' Falls der Dialog beendet wurde, ohne dass ein Element ausgewählt wurde, abbrechen
        If dlgOpen.ShowDialog <> DialogResult.OK Then Exit Sub

        ' Assembly laden
        Dim asmJustOpened As Assembly
        Try
            ' LoadFrom loads into the running AppDomain, and the assembly stays loaded until
            ' the program exits.
            asmJustOpened = System.Reflection.Assembly.LoadFrom(dlgOpen.FileName)
        Catch ex As Exception
            ' Assembly konnte nicht geladen werden
            MessageBox.Show(ex.ToString, "Ungültige Assembly", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        lblAssembly.Text = "Reflektiere Assembly : " & asmJustOpened.FullName
        treeTypes.Nodes.Clear()

        ' Informationen über alle Typen der Assembly holen und auflisten
        Dim typDynamic As Type, nodTypes As TreeNode, nodAttribute As TreeNode, typArray As Type()
        ' GetTypes throws ReflectionTypeLoadException if any type cannot be loaded. The tree
        ' has already been cleared, so it stays empty then.
        Try
            typArray = asmJustOpened.GetTypes
        Catch ex As ReflectionTypeLoadException
            MessageBox.Show(ex.ToString, "Ungültige Assembly", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        For Each typDynamic In typArray
            ' Nested types appear as Outer+Inner.
            nodTypes = treeTypes.Nodes.Add(typDynamic.FullName)

            ' Anzeigen, welche Eigenschaften der Typ hat
            nodAttribute = nodTypes.Nodes.Add("Eigenschaften")
            Dim pi As PropertyInfo, pit As PropertyInfo(), nodProperty As TreeNode
            ' Without BindingFlags, only public members are returned: instance and static,
            ' including inherited ones.
            pit = typDynamic.GetProperties
            For Each pi In pit
                nodProperty = nodAttribute.Nodes.Add(pi.Name)

                ' Typ festlegen
                nodProperty.Nodes.Add("Typ: " & pi.PropertyType.ToString)

                ' Attribute
                nodProperty.Nodes.Add("Lesbar: " & pi.CanRead)
                nodProperty.Nodes.Add("Schreibbar: " & pi.CanWrite)

            Next


            ' Anzeigen, welche Methoden der Typ hat
            nodAttribute = nodTypes.Nodes.Add("Methoden")
            Dim mi As MethodInfo, mit As MethodInfo(), nodMethod As TreeNode
            ' GetMethods also returns property accessors (get_/set_) and event add_/remove_
            ' methods, so these appear again under "Methoden".
            mit = typDynamic.GetMethods
            For Each mi In mit
                ' Overloads produce several nodes with the same name. Only their parameter
                ' child nodes tell them apart.
                nodMethod = nodAttribute.Nodes.Add(mi.Name & "()")

                ' Parameter
                Dim pari As ParameterInfo, parit As ParameterInfo()
                parit = mi.GetParameters
                For Each pari In parit
                    nodMethod.Nodes.Add("Parameter '" & pari.Name & "': " & pari.ParameterType.ToString)
                Next

                ' Rückgabetyp festlegen, falls es einen Rückgabetyp gibt
                If mi.ReturnType.ToString <> "System.Void" Then
                    nodMethod.Nodes.Add("Rückgabe: " & mi.ReturnType.ToString)
                End If

            Next


            ' Anzeigen, welche Ereignisse der Typ hat
            nodAttribute = nodTypes.Nodes.Add("Ereignisse")
            Dim ei As EventInfo, eit As EventInfo(), nodEvent As TreeNode
            eit = typDynamic.GetEvents
            For Each ei In eit
                nodEvent = nodAttribute.Nodes.Add(ei.Name)

                ' Typ des Ereignisses
                nodEvent.Nodes.Add(ei.EventHandlerType.Name)
            Next

        Next

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
