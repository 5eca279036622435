/*
 * Drives two console parts through PartRunner: one compares thread counts printed by 077, the
 * other starts 095, waits, and presses Enter.
 */
using System.IO;
using System.Threading;
using Xunit;
using static VbTests.PartRunner;

// The C# console parts that need no more than their project settings.
public class ConsoleTests
{
    [Fact]
    public void P077_ThreadPoolRunsBothWorkItems()
    {
        string output = Run("077", "");
        Assert.Matches("(\\d+) Threads sind gegenwärtig verfügbar\\.", output);
        var counts = System.Text.RegularExpressions.Regex.Matches(output, "(\\d+) Threads sind");
        // The second printed count must be two below the first, for example 1000 then 998.
        Assert.Equal(int.Parse(counts[0].Groups[1].Value) - 2, int.Parse(counts[1].Groups[1].Value));
        Assert.Contains("Alle Objekte in Warteschlange wurden abgeschlossen.", output);
    }

    [Fact]
    public void P095_ThreadSavesTheFile()
    {
        string file = Path.Combine(BinFolder("095"), "myfile.bin");
        File.Delete(file);
        using (var p = Start("095"))
        {
            // After two seconds Enter is sent; ReadToEnd then waits until the process closes its
            // output.
            Thread.Sleep(2000);
            p.StandardInput.WriteLine();
            Assert.Contains("Speichern abgeschlossen.", p.StandardOutput.ReadToEnd());
        }
        Assert.True(File.Exists(file));
    }
}
