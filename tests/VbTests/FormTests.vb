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
End Class
