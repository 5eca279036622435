/*
 * Checks part 152, which lists .vb files holding MyVariable, both by its printed output and by
 * running its FileTextSearcher through reflection on a scratch folder.
 */
using System;
using System.Collections;
using System.IO;
using System.Linq;
using Xunit;
using static VbTests.PartRunner;

public class PathsAndProcessesTests
{
    [Fact]
    public void P152_ListsTheVbFilesInTempThatHoldMyVariable()
    {
        string output = Run("152", "");
        Assert.Contains("Modul1.vb", output);
        Assert.DoesNotContain("Modul2.vb", output);
    }

    [Fact]
    public void P152_FindsTheTextAfterAPartialMatch()
    {
        string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        Directory.CreateDirectory(dir);
        // Each text begins a partial match just before MyVariable, so the search must restart
        // inside it to find both files.
        File.WriteAllText(Path.Combine(dir, "a.vb"), "Dim MMyVariable");
        File.WriteAllText(Path.Combine(dir, "b.vb"), "Dim MyMyVariable");
        Type searcher = Program("152", "Recipe58.exe").GetType("Recipe_5_8.FileTextSearcher");
        object s = Activator.CreateInstance(searcher, "*.vb", "MyVariable");
        searcher.GetMethod("Search").Invoke(s, new object[] { dir });
        // Sorted by name so the order in which the files are found doesn't matter.
        var found = ((ArrayList)searcher.GetProperty("Matches").GetValue(s)).Cast<FileInfo>().Select(f => f.Name).OrderBy(n => n).ToArray();
        Directory.Delete(dir, true);
        Assert.Equal(new[] { "a.vb", "b.vb" }, found);
    }
}
