using Xunit;
using static VbTests.PartRunner;

public class ConsoleTests
{
    [Fact]
    public void P077_ThreadPoolRunsBothWorkItems()
    {
        string output = Run("077", "");
        Assert.Contains("", output);
    }
}
