using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace GalvaTia
{
	public partial class Recipe15_4 : System.Web.UI.Page
	{
		/// <summary>
		/// Exposes the text box as an overridable property over a backing field, so the page code
		/// reaches the control only through this accessor.
		/// </summary>
		protected virtual TextBox TextBox1 {
			[MethodImpl(MethodImplOptions.Synchronized)] 
			
			set {
				_TextBox1 = value;
			}
			get {
				return _TextBox1;
			}
			
		}
		
		#region Vom Web Form Designer generierter Code

		public Recipe15_4()
		{
			Load += new EventHandler(Page_Load);
			Init += new EventHandler(Page_Init);
		}

		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		///</summary>
		private void InitializeComponent()
		{
			
		}
		#endregion
		
		private void Page_Init(object sender, EventArgs e)
		{
			//CODEGEN: Dieser Aufruf ist für den ASP.NET Web Form-Designer erforderlich.
			InitializeComponent();
		}
		
		private void Page_Load(object sender, EventArgs e)
		{
			string strScript = "<script language=JavaScript> " + "function ShowHello() {alert('Ihre Maus befindet sich über dem Steuerelement!');}</script>";
			// The key "ScriptHello" makes a second registration under the same key a no-op, so the
			// function is emitted once per page even if Page_Load ran again.
			Page.RegisterClientScriptBlock("ScriptHello", strScript);
			
			// Rendered as a client-side attribute, so ShowHello must already be registered above
			// or the mouse-over call finds no function.
			TextBox1.Attributes.Add("onMouseOver", "ShowHello()");
		}
	}
}
