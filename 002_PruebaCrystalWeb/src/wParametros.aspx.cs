using System;
using System.ComponentModel;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace PruebaCrystalWeb
{
	/// <summary>
	/// Summary description for wParametros.
	/// </summary>
	public class wParametros : System.Web.UI.Page
	{
		protected System.Web.UI.WebControls.TextBox txt_Usuario;
		protected System.Web.UI.WebControls.TextBox txt_IDcomp;
		protected System.Web.UI.WebControls.TextBox txt_Esquema;
		protected System.Web.UI.WebControls.Button Reporte;
	
		private void Page_Init(object sender, EventArgs e)
		{
			//
			// CODEGEN: This method call is required by the Web Form Designer
			// Do not modify it using the code editor.
			//
			InitializeComponent();
		}


		public wParametros()
		{
			Page.Init += new System.EventHandler(Page_Init);
			Page.Load += new System.EventHandler(Page_Load);
		}

		#region Web Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{    
			this.Reporte.Click += new System.EventHandler(this.Reporte_Click);
		}
		#endregion

		private void Page_Load(object sender, System.EventArgs e)
		{
		}

		private void Button1_Click(object sender, System.EventArgs e)
		{
			Session["Esquema"] = txt_Esquema.Text;
			Session["Usuario"] = txt_Usuario.Text;
			Session["NoComp"] = txt_IDcomp.Text;
            Session["TipoObjetoUsuario"] = "79";
            Session["NumeroObjetoUsuario"] = "18";
            Session["InstanciaObjetoUsuario"] = "4";
			Session["Stylo"] = "Styles.css";
            Server.Transfer("wPrincipal.aspx", true);
		}

		private void Reporte_Click(object sender, System.EventArgs e)
		{
			Session["Esquema"] = txt_Esquema.Text;
			Session["Usuario"] = txt_Usuario.Text;
			Session["NoComp"] = txt_IDcomp.Text;
            Session["TipoObjetoUsuario"] = "79";
            Session["NumeroObjetoUsuario"] = "18";
            Session["InstanciaObjetoUsuario"] = "4";
			Response.Redirect("wImpresionReporte.aspx");
		}
	}
}
