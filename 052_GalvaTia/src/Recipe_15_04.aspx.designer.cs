namespace GalvaTia
{
	public partial class Recipe15_4
	{
		private System.Web.UI.WebControls.TextBox _TextBox1;
	}
}
