/*
 * Runs a window that, on each repaint, fills its client area, inset by 5 pixels, with the active
 * caption color and writes "Test" on it in the caption text color.
 */
using System;
using System.Drawing;
using System.Windows.Forms;


namespace Recipe_12_14
{
    public partial class Form1 : System.Windows.Forms.Form
    {

        public Form1()
        {
            Paint += new System.Windows.Forms.PaintEventHandler(this.Form1_Paint);

            InitializeComponent();
        }

        public static void Main()
        {
            Application.Run(new Form1());
        }

        protected override void Dispose(bool disposing)
        {
            // Managed components are released only when disposing is true, as on an explicit
            // Dispose call.
            if (disposing)
                if (!(components == null))
                    components.Dispose();

            base.Dispose(disposing);
        }

        private void Form1_Paint(Object sender, PaintEventArgs e)
        {
            SolidBrush captionBrush, textBrush = new SolidBrush(SystemColors.ActiveCaptionText);
            captionBrush = new SolidBrush(SystemColors.ActiveCaption);
            // Insetting 5 on each side removes 10 in total, so a 300-pixel-wide client area gets a
            // 290-wide fill from x=5 to x=295.
            e.Graphics.FillRectangle(captionBrush, 5, 5,
                this.ClientRectangle.Width - 10, this.ClientRectangle.Height - 10);
            Font font = new Font("Arial", 14);
            e.Graphics.DrawString("Test", font, textBrush, 10, 10);
            // The font and brushes are created on every paint, so they are disposed here each
            // time.
            font.Dispose();
            textBrush.Dispose();
            captionBrush.Dispose();
        }
    }
}
