Imports Xunit

Public Class FormTests
    <Fact>
    Public Sub P022_CreatedButtonShowsItsText()
        Dim f = Open("022", "Recipe111.exe", "Recipe_11_1.Form1")
        Click(f, "cmdCreateNew")
        Dim created = f.Controls(f.Controls.Count - 1)
        created.Name = "created"
        Assert.Equal({"Sie haben geklickt auf: Neue Schaltfläche 1"}, Click(f, "created"))
        f.Close()
    End Sub

    <Fact>
    Public Sub P118_ReflectsChosenAssemblyAndRejectsOtherFiles()
        Dim f = Open("118", "Reflection.exe", "Reflection.Form1")
        FileToOpen = IO.Path.Combine(BinFolder("003"), "Recipe219.exe")
        Click(f, "cmdReflect")
        Assert.StartsWith("Reflektiere Assembly : Recipe219,", Find(f, "lblAssembly").Text)
        Assert.Contains("Recipe_2_19.Module1", CType(Find(f, "treeTypes"), Windows.Forms.TreeView).Nodes.Cast(Of Windows.Forms.TreeNode).Select(Function(n) n.Text))
        FileToOpen = IO.Path.Combine(BinFolder("003"), "Recipe219.exe.config")
        Assert.Contains("System.BadImageFormatException", Click(f, "cmdReflect").Single())
        f.Close()
    End Sub
End Class
