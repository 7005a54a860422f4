using System;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace PruebaCrystalWeb
{
	/// <summary>
	/// Summary description for wImpresionReporte.
	/// </summary>
	public class wImpresionReporte : System.Web.UI.Page
	{
		private const string pDatasetPrincipal = "Crg_Y_Dsc";

		protected System.Web.UI.WebControls.Label ClblTitulo1;
		protected CrystalDecisions.Web.CrystalReportViewer crv_General;
		protected System.Web.UI.WebControls.DropDownList ddl_Formato;
		protected System.Web.UI.WebControls.Label lbl_Mensaje;
		protected System.Web.UI.WebControls.LinkButton LinkButton1;
		protected System.Web.UI.WebControls.Button btn_Desacargar;

		private FuncionesGenerales.Validaciones FG_Validacion;
		private void Page_Init(object sender, EventArgs e)
		{
			//
			// CODEGEN: This method call is required by the Web Form Designer
			// Do not modify it using the code editor.
			//
			InitializeComponent();
		}
		#region Web Form Designer generated code
		
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{    
			this.btn_Desacargar.Click += new System.EventHandler(this.btn_Desacargar_Click);
			this.LinkButton1.Click += new System.EventHandler(this.LinkButton1_Click);
		}
		#endregion

		public wImpresionReporte()
		{
			Page.Load += new System.EventHandler(Page_Load);
			Page.Init += new System.EventHandler(Page_Init);
			FG_Validacion = new FuncionesGenerales.Validaciones();
		}

		private void Page_Load(object sender, System.EventArgs e)
		{
			try
			{

				if (!Page.IsPostBack)
				{
					// Eliminar el dataset existente en session.
					Session.Remove(pDatasetPrincipal);


					// Al cargar la primera vez la página de alta envía un nuevo dataset.
					//Retorno Verificar que se obtuvo el DataSet de manera correcta y se exportó a Session.
					Session["Cargo"] = F_CargarDs();

					if (System.Convert.ToBoolean(Session["Cargo"]) == false)
						crv_General.Visible = false;
					else
					{
						S_CargarDv((DataSet) Session[pDatasetPrincipal]);
						lbl_Mensaje.Visible = false;
						lbl_Mensaje.Text = "";
					}
				}
				else
				{
					if (System.Convert.ToBoolean(Session["Cargo"]))
					S_CargarDv((DataSet) Session[pDatasetPrincipal]);
				}
			}
			catch (Exception ex)
			{
				lbl_Mensaje.Visible = true;
				lbl_Mensaje.Text = ex.Message;
			}
		}

		private void S_pv_ValidarSesion()
		{
			if (System.Convert.ToString(Session["Usuario"]) == "") 
                Response.Redirect(M_Variables.pb_str_UrlLogin);
		}


		/// <summary>
		/// Verifica que el dataset contenga información
		/// y que no retorne ningún mensaje de error.
		/// </summary>
		private bool F_CargarDs()
		{
			// Buscar información para el listado
			DataSet dsPrincipal = new FuncionesGenerales.swTblCLASE_PERSONAS.swTblCLASE_PERSONAS().SWget_Clase_Personas(M_Variables.p_str_EsquemaProcedure,
				Convert.ToString(Session["Esquema"]), Convert.ToString(Session["NoComp"]), Convert.ToString(Session["TipoObjetoUsuario"]),
				Convert.ToString(Session["NumeroObjetoUsuario"]), Convert.ToString(Session["InstanciaObjetoUsuario"]));
			bool retorno = false;

			if (FG_Validacion.ExisteInfoEnDATASET(dsPrincipal,0))
			{
				if (dsPrincipal.Tables[0].Columns.Contains("DsCancelado"))
				{
					if (System.Convert.ToString(dsPrincipal.Tables[0].Rows[0]["DsCancelado"]) != "0")
					{
						object vTipCancel = dsPrincipal.Tables[0].Rows[0]["DsCancelado"];
						if (vTipCancel.ToString() == "1")
						{
							//Todo bien. Continuar a la página principal.
							Session[pDatasetPrincipal] = dsPrincipal;
							lbl_Mensaje.Text = "";
							lbl_Mensaje.Visible = false;
							retorno = true;
						}
						else if (vTipCancel.ToString() == "2")
						{
							//ningun registro encontraddo.
							lbl_Mensaje.Text = "No hay registros";
							lbl_Mensaje.Visible = true;
							retorno = false;
						}
						else
						{
							//No se encontro ningun valor, extraño.
							lbl_Mensaje.Text = "El campo DsCancelado no retorno ningun valor";
							lbl_Mensaje.Visible = true;
							retorno = false;
						}
					}
					else
					{
						//Usar mensaje de error para el Label.
						if (dsPrincipal.Tables[0].Rows[0].IsNull("DSDESCERROR") == false)
							lbl_Mensaje.Text = dsPrincipal.Tables[0].Rows[0]["DSDESCERROR"] + "  --  swListadoModelos.SWget_SPGLIN10_LISTADO_INVENTARIOS_MODELOS  -- ";
						else
						{
							lbl_Mensaje.Text = "No existe descripción de error";
						}
						lbl_Mensaje.Visible = true;
						retorno = false;
					}
				}
				else
				{
					 lbl_Mensaje.Text = "El Servicio Web   --  swListadoModelos.SWget_SPGLIN10_LISTADO_INVENTARIOS_MODELOS  -- No contiene manejador de errores";
				}
			}
			else
			{
				lbl_Mensaje.Text = "No hay registros";
				lbl_Mensaje.Visible = true;
				retorno = false;
			}
				
			return retorno;
		}

		/// <summary>
		/// To load a datatable.
		/// </summary>
		/// <param name="p_ds_General">where to take the dataset infomation</param>
		private object S_CargarDv(DataSet p_ds_General)
		{
			cr_General MyReportDocument;
			ds_General ds = new ds_General();
			MyReportDocument = new cr_General();

			try
			{
				ds.Merge(p_ds_General,true,MissingSchemaAction.Add);
				MyReportDocument.SetDataSource(ds);		
				crv_General.ReportSource= MyReportDocument;
			}
			catch
			{
				throw;
			}

			return MyReportDocument;
		}

		/// <summary>
		/// Discargar archivo al disco.
		/// </summary>
		/// <param name="p_TipoArchivo">Indica el tipo de exportación</param>
		/// <param name="p_NombreArchivo">Indica el nombre del archivo a exportar al disco</param>
		/// <param name="p_cr_General">El reporte que esta cargado en el CrystalReportViwer.</param>
		private void S_DescargarArchivo(string p_TipoArchivo, string p_NombreArchivo, Object p_cr_General)
		{
			//Ruta archivo
			string dirPath = "c:\\" + p_NombreArchivo;
			object[] param = new object[1];
			param[0] = Int32.Parse(p_TipoArchivo);

			MemoryStream oStream = (MemoryStream) p_cr_General.GetType().InvokeMember("ExportToStream", System.Reflection.BindingFlags.InvokeMethod, null, p_cr_General, param);

			Response.Clear(); 
			Response.Buffer = true;

			switch(p_TipoArchivo)
			{
				case "5":
				 // .pdf
					Response.ContentType="application/pdf"; 
					Response.AddHeader("Content-Disposition","attachment;filename=" + p_NombreArchivo +".pdf");
					break;
				case "4":
					// .xls
					Response.ContentType="application/vnd.ms-excel"; 
					Response.AddHeader("Content-Disposition","attachment;filename=" + p_NombreArchivo +".xls");
					break;
			}

			Response.BinaryWrite(oStream.ToArray());
			Response.End(); 

			Response.WriteFile(dirPath);

		}

		private void btn_Desacargar_Click(object sender, System.EventArgs e)
		{
			cr_General MyReportDocument;

			try
			{
				if (Convert.ToBoolean(Session["Cargo"]))
				{
					MyReportDocument = (cr_General) S_CargarDv((System.Data.DataSet)Session[pDatasetPrincipal]);
					S_DescargarArchivo(ddl_Formato.SelectedValue, "NombreArchivo", MyReportDocument);
				}
			}
			catch (System.Threading.ThreadAbortException)
			{
				// Response.End ends the request: let it, so that nothing but the file is sent.
				throw;
			}
			catch (Exception ex)
			{
				lbl_Mensaje.Visible = true;
				lbl_Mensaje.Text = ex.Message;
			}
		}

		private void LinkButton1_Click(object sender, System.EventArgs e)
		{
			Response.Redirect("prueba.doc");
		}

	}
}
