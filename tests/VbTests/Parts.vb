Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' Runs a part's built program as its users do: through the root script ./run, from its bin/Debug.
Public Module PartRunner
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))

    ' Starts a part in the background (a server, say); its standard streams are redirected.
    Public Function Start(part As String, ParamArray args() As String) As Process
        Dim info As New ProcessStartInfo("bash", """" & Path.Combine(Root, "run") & """ " & part)
        For Each a As String In args
            info.Arguments &= " """ & a & """"
        Next
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Return Process.Start(info)
    End Function

    ' Returns what the part printed (standard output, then standard error) after it read the given input;
    ' a part still running after two minutes is stopped.
    Public Function Run(part As String, input As String, ParamArray args() As String) As String
        Using p As Process = Start(part, args)
            Dim output = p.StandardOutput.ReadToEndAsync()
            Dim errors = p.StandardError.ReadToEndAsync()
            p.StandardInput.Write(input)
            p.StandardInput.Close()
            If Not p.WaitForExit(120000) Then p.Kill()
            p.WaitForExit()
            Return output.Result & errors.Result
        End Using
    End Function

    ' A part's built program (or library), loaded into this process.
    Public Function Program(part As String, file As String) As Assembly
        Return Assembly.LoadFrom(Path.Combine(BinFolder(part), file))
    End Function

    ' The folder a part's program runs in.
    Public Function BinFolder(part As String) As String
        Return Path.Combine(Directory.GetDirectories(Root, part & "_*")(0), "src", "bin", "Debug")
    End Function
End Module

' Drives a part's form in this process: loads the built program, opens the form, clicks its controls by name and
' closes and records the message boxes that come up meanwhile; a file or folder dialog that opens is given ChosenPath.
Public Module FormDriver
    Public ReadOnly Messages As New List(Of String)
    Public ChosenPath As String
    Private WithEvents Closer As New Timer() With {.Interval = 100}

    Public Function Open(part As String, program As String, formType As String) As Form
        Environment.CurrentDirectory = BinFolder(part)
        Dim form As Form = CType(PartRunner.Program(part, program).CreateInstance(formType), Form)
        Messages.Clear()
        Closer.Start()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Function Find(form As Form, name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    ' Clicks the named button and returns the texts of the message boxes it showed.
    Public Function Click(form As Form, name As String) As List(Of String)
        Messages.Clear()
        CType(Find(form, name), Button).PerformClick()
        Application.DoEvents()
        Return New List(Of String)(Messages)
    End Function

    Private Sub AnswerDialogs() Handles Closer.Tick
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            Dim owner = Field(f, "owner")
            If Field(f, "msgbox_text") IsNot Nothing Then
                Messages.Add(CStr(Field(f, "msgbox_text")))
                f.Close()
            ElseIf TypeOf owner Is FileDialog AndAlso ChosenPath IsNot Nothing Then
                CType(Field(owner, "fileNameComboBox"), ComboBox).Text = ChosenPath
                ChosenPath = Nothing
                CType(Field(owner, "openSaveButton"), Button).PerformClick()
            ElseIf TypeOf owner Is FolderBrowserDialog AndAlso ChosenPath IsNot Nothing Then
                Dim tree = Field(owner, "folderBrowserTreeView")
                tree.GetType().GetProperty("SelectedPath").SetValue(tree, ChosenPath)
                ChosenPath = Nothing
                CType(Field(owner, "okButton"), Button).PerformClick()
            End If
        Next
    End Sub

    ' A private field of Mono's dialog classes, Nothing where the object has none.
    Private Function Field(o As Object, name As String) As Object
        Dim t As Type = If(o Is Nothing, Nothing, o.GetType())
        Do Until t Is Nothing
            Dim f As FieldInfo = t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        Loop
        Return Nothing
    End Function
End Module
