using System.Net;
using Xunit;

// The C# page of the GalvaTia site, started by stubs/start.
public class WebSiteTests
{
    [Fact]
    public void P052_TextBoxCallsTheRegisteredScript()
    {
        string html = new WebClient().DownloadString("http://localhost/GalvaTiaWebServices/Recipe_15_04.aspx");
        Assert.Contains("function ShowHello() {alert(", html);
        Assert.Matches("<input [^>]*id=\"TextBox1\" onMouseOver=\"ShowHello\\(\\)\"", html);
    }
}
