Imports System.Windows.Forms
Imports Xunit

' The window parts that need no more than their project settings, driven in this process.
Public Class FormTests
    <Fact>
    Public Sub P022_CreatedButtonShowsItsText()
        Dim f = Open("022", "Recipe111.exe", "Recipe_11_1.Form1")
        Click(f, "cmdCreateNew")
        ' The new button is taken as the last control in the form's collection. Naming it lets
        ' Click find it like any designed button.
        Dim created = f.Controls(f.Controls.Count - 1)
        created.Name = "created"
        Assert.Equal({"Sie haben geklickt auf: Neue Schaltfläche 1"}, Click(f, "created"))
        f.Close()
    End Sub

    <Fact>
    Public Sub P118_ReflectsChosenAssemblyAndRejectsOtherFiles()
        Dim f = Open("118", "Reflection.exe", "Reflection.Form1")
        ' ChosenPath is set before the click. FormDriver's timer then types it into the file
        ' dialog the button opens and accepts it, clearing ChosenPath once used.
        ChosenPath = IO.Path.Combine(BinFolder("003"), "Recipe219.exe")
        Click(f, "cmdReflect")
        Assert.StartsWith("Reflektiere Assembly : Recipe219,", Find(f, "lblAssembly").Text)
        Assert.Contains("Recipe_2_19.Module1", CType(Find(f, "treeTypes"), Windows.Forms.TreeView).Nodes.Cast(Of Windows.Forms.TreeNode).Select(Function(n) n.Text))
        ChosenPath = IO.Path.Combine(BinFolder("003"), "Recipe219.exe.config")
        ' A config file is not an assembly, so loading it fails with BadImageFormatException. The
        ' part shows that failure in exactly one message box.
        Assert.Contains("System.BadImageFormatException", Click(f, "cmdReflect").Single())
        ' a library whose LogInterfaces.dll is not beside it
        Dim alone = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        ' The library is copied alone into a fresh random temp folder, so none of the bin folder's
        ' other libraries can be found beside it. Getting its types then raises
        ' ReflectionTypeLoadException.
        ChosenPath = IO.Path.Combine(alone, "ConsoleLogger.dll")
        IO.File.Copy(IO.Path.Combine(BinFolder("005"), "ConsoleLogger.dll"), ChosenPath)
        Assert.Contains("System.Reflection.ReflectionTypeLoadException", Click(f, "cmdReflect").Single())
        IO.Directory.Delete(alone, True)
        f.Close()
    End Sub

    <Fact>
    Public Sub P048_EncryptsShowsAndDecryptsText()
        ' Removing the key file first makes the part start without a stored key. File.Delete does
        ' not throw when the file is absent.
        IO.File.Delete(IO.Path.Combine(BinFolder("048"), "key.bin"))
        Dim f = Open("048", "Recipe1811.exe", "Recipe_18_11.Form1")
        Find(f, "txtSource").Text = "Mein geheimer Text"
        Click(f, "cmdEncrypt")
        Click(f, "cmdDisplay")
        Assert.DoesNotContain("geheimer", Find(f, "txtFileContents").Text)
        f.Close()
        ' The form is reopened so decryption can only use what the first instance left on disk,
        ' not state held in memory.
        f = Open("048", "Recipe1811.exe", "Recipe_18_11.Form1")
        Click(f, "cmdDecrypt")
        Assert.Equal("Mein geheimer Text", Find(f, "txtFileContents").Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub P054_ShowsTheFormModally()
        Using p = Start("054")
            ' The modal form keeps the program running, so WaitForExit(4000) returning False is
            ' the pass. The process is then killed, since it would not end by itself.
            Assert.False(p.WaitForExit(4000))
            p.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub P054_ShowsTheFormAgainAfterItIsClosed()
        Dim closed = 0
        ' This Windows Forms timer ticks on the test's own thread while the part's Main runs its
        ' modal loops. Each tick closes every visible Form1 and counts it.
        Dim closer As New Timer() With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each shown In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Name = "Form1").ToList()
                                        shown.Close()
                                        closed += 1
                                    Next
                                End Sub
        closer.Start()
        Program("054", "Recipe106.exe").GetType("Recipe_10_6.StartModule").GetMethod("Main").Invoke(Nothing, Nothing)
        closer.Stop()
        Application.DoEvents()
        ' Exactly two closes mean the form was shown again after the first close, and Main then
        ' returned.
        Assert.Equal(2, closed)
    End Sub

    <Fact>
    Public Sub P055_CreatesClassByNameAndInvokesMethod()
        Dim f = Open("055", "Recipe98.exe", "Recipe_9_8.Form1")
        Click(f, "cmdInvoke")
        ' With the text boxes as the form sets them up, the result must parse as a Guid. TryParse
        ' checks only the format.
        Assert.True(Guid.TryParse(Find(f, "txtResult").Text, Nothing))
        Find(f, "txtClassName").Text = "System.KeineKlasse"
        ' Each wrong input is checked against the message box it raises: an unknown class, an
        ' empty class name, and then a known class with an unknown method.
        Assert.Equal({"Klassenname unbekannt."}, Click(f, "cmdInvoke"))
        Find(f, "txtClassName").Text = ""
        Assert.Equal({"Geben Sie einen Klassennamen ein."}, Click(f, "cmdInvoke"))
        Find(f, "txtClassName").Text = "System.Guid"
        Find(f, "txtMethodName").Text = "KeineMethode"
        Assert.Contains("MissingMethodException", Click(f, "cmdInvoke").Single())
        f.Close()
    End Sub

    <Fact>
    Public Sub P058_ChosenKnownColorColoursTheLabel()
        Dim f = Open("058", "Recipe220.exe", "Recipe_2_20.Form1")
        Dim colors = CType(Find(f, "lstColors"), ListBox)
        ' The list must hold one entry for each name in KnownColor.
        Assert.Equal([Enum].GetNames(GetType(Drawing.KnownColor)).Length, colors.Items.Count)
        ' Setting SelectedItem raises the list's selection change, whose handler colours the
        ' label.
        colors.SelectedItem = "Crimson"
        Assert.Equal(Drawing.Color.Crimson, Find(f, "lbl").BackColor)
        f.Close()
    End Sub

    <Fact>
    Public Sub P085_ListsEnvironmentVariables()
        Dim f = Open("085", "Recipe102.exe", "Recipe_10_2.Form1")
        Dim row = CType(Find(f, "listSettings"), ListView).Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "MONO_IOMAP")
        ' Single fails unless MONO_IOMAP appears exactly once in the list. Its second column must
        ' equal this process's own value.
        Assert.Equal(Environment.GetEnvironmentVariable("MONO_IOMAP"), row.SubItems(1).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub P141_SerializesAndRestoresColouredMenu()
        IO.File.Delete(IO.Path.Combine(BinFolder("141"), "MyMenuItem.dat"))
        Dim f = Open("141", "OwnerDrawnMenu.exe", "OwnerDrawnMenu.Form1")
        Dim colours = f.Menu.MenuItems(0)
        ' With no file on disk, deserialising throws FileNotFoundException out of the click itself
        ' rather than showing a message box.
        Assert.Throws(Of IO.FileNotFoundException)(Sub() Click(f, "cmdDeserialize"))
        Assert.Equal(4, colours.MenuItems.Count)
        Click(f, "cmdSerialize")
        ' Serialising removes all four items, so the items present afterwards can only come from
        ' the file.
        Assert.Equal(0, colours.MenuItems.Count)
        Click(f, "cmdDeserialize")
        Assert.Equal({"Blue", "Green", "Lavender", "Crimson"}, colours.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
        ' CObj makes the BackColor access late-bound, since the property belongs to the part's own
        ' menu item type, not to MenuItem.
        Assert.Equal(Drawing.Color.Crimson, CObj(colours.MenuItems(3)).BackColor)
        f.Close()
    End Sub

    <Fact>
    Public Sub P162_InheritedButtonRaisesDerivedHandler()
        Dim f = Open("162", "Recipe1115.exe", "Recipe_11_15.DerivedForm")
        ' Clicking the button declared in the base form must show one message box, from the
        ' derived form's handler.
        Assert.Equal({"Ereignis"}, Click(f, "Button1"))
        f.Close()
    End Sub
End Class
