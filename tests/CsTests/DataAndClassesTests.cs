/*
 * Opens form 002 through FormDriver and calls its protected OnPaint by reflection onto a bitmap.
 * It then checks pixels: an unpainted top-left corner, caption colour near the bottom left but not
 * in the last five rows, and 20 to 400 other pixels in the 40 by 20 area where the text lies.
 */
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Xunit;
using static VbTests.FormDriver;

public class DataAndClassesTests
{
    [Fact]
    public void P002_PaintsTestOnCaptionColour()
    {
        Form f = Open("002", "Recipe1214.exe", "Recipe_12_14.Form1");
        var bmp = new Bitmap(f.ClientSize.Width, f.ClientSize.Height);
        using (Graphics g = Graphics.FromImage(bmp))
            typeof(Control).GetMethod("OnPaint", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(f, new object[] { new PaintEventArgs(g, f.ClientRectangle) });
        f.Close();
        int caption = SystemColors.ActiveCaption.ToArgb(), text = 0;
        for (int x = 10; x < 50; x++)
            for (int y = 10; y < 30; y++)
                if (bmp.GetPixel(x, y).ToArgb() != caption) text++;
        // ARGB 0 is the transparent background a new Bitmap starts with, so this pixel was not
        // painted.
        Assert.Equal(0, bmp.GetPixel(2, 2).ToArgb());
        Assert.Equal(caption, bmp.GetPixel(5, f.ClientSize.Height - 6).ToArgb());
        Assert.Equal(0, bmp.GetPixel(5, f.ClientSize.Height - 5).ToArgb());
        Assert.InRange(text, 20, 400);
    }
}
