/*
 * Holds the application's shared constants (messages, button captions, page addresses, dataset and
 * column names) and one static instance of each general-helper type. Constants are compiled into
 * the code that reads them, while the helper instances are created once, on first use of the
 * class, and shared by every request.
 */
using Microsoft.VisualBasic;

namespace PruebaCrystalWeb
{
	sealed class M_Variables
	{
		/// <summary>
		/// The report page passes this as the first argument to its web-service call.
		/// </summary>
		public const string p_str_EsquemaProcedure = "ERPNET";
        /// <summary>
        /// Static fields, so every page and concurrent request reuses these objects and any state
        /// they hold.
        /// </summary>
        public static FuncionesGenerales.FuncionesEspecificas FG_FunEsp = new FuncionesGenerales.FuncionesEspecificas();
		public static FuncionesGenerales.Formateo FG_Formatos = new FuncionesGenerales.Formateo();
		public static FuncionesGenerales.CargarDDL FG_Catalogos = new FuncionesGenerales.CargarDDL();
		public static FuncionesGenerales.Formularios FG_Formulario = new FuncionesGenerales.Formularios();
		public static FuncionesGenerales.Validaciones FG_Validacion = new FuncionesGenerales.Validaciones();
		public static FuncionesGenerales.OperacionDataSet FG_OperacionesDs = new FuncionesGenerales.OperacionDataSet();
		public static FuncionesGenerales.FuncionesConObjetos FG_ConObjetos = new FuncionesGenerales.FuncionesConObjetos();
		/// <summary>
		/// A second instance of the same type as FG_Catalogos, kept apart from it.
		/// </summary>
		public static FuncionesGenerales.CargarDDL FG_ddlBuscar = new FuncionesGenerales.CargarDDL();

		// MENSAJES
		public const string pb_str_Error1 = "-A";
		public const string pb_str_Error2 = "-B";
		public const string pb_str_Error3 = "-C";
		public const string pb_str_Error4 = "-D";
		public const string pb_str_Error5 = "-E";
		public const string pb_str_Error6 = "Hay problemas con la consulta a relaciones de inventarios Header. No data in DataSet ";
		public const string pb_str_Error7 = "Hay problemas con la consulta a si ya existe el registro. No data in DataSet";
		public const string pb_str_Mensaje1 = "No hay registros";
		public const string pb_str_Todos = "--Todos--";
		public const string pb_str_Alta = "Alta";
		public const string pb_str_Grabar = "Grabar";
		public const string pb_str_Editar = "Editar";
		public const string pb_str_Cancelar = "Cancelar";
		public const string pb_str_Siguiente = "Siguiente";
        public const string pb_str_Opc = "Opc_0";
		
        public const string pb_str_Url = "wAlta.aspx";
		public const string pb_str_UrlPrincipal = "wPrincipal.aspx";
		/// <summary>
		/// A verbatim string, so the backslashes stay literal; the report page redirects here when
		/// session "Usuario" is empty.
		/// </summary>
		public const string pb_str_UrlLogin = @"\SIA_NET\wLogin.aspx";
		/// <summary>
		/// Ends in "?" so callers can append a query string.
		/// </summary>
		public const string pb_str_UrlError = "MsgError.aspx?";

		// FUNCIONES GENERALES
		public const int pb_int_TipoCheck = 1;
		public const int pb_int_GridObj = 0;
		public const int pb_int_IdGrid = 1;
		/// <summary>
		/// The report page keeps its own constant with the same text as its session key; keep both
		/// equal.
		/// </summary>
		public const string pb_ds_Principal = "Crg_Y_Dsc";
		public const string pb_ds_Errores = "DsError";
        public const string pb_str_IdTabla = "CDES_ID";
        public const string pb_str_CamSel = "Seleccionado";
	}
}
