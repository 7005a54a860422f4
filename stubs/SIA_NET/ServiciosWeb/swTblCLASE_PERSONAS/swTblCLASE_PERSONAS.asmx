<%@ WebService Language="C#" Class="swTblCLASE_PERSONAS" %>
// Stands in for the ERP's persons service swTblCLASE_PERSONAS, answering the library's proxy
// from the in-memory store in App_Code/Almacen.cs. EsquemaSP is taken and not used.
using System.Data;
using System.Web.Services;
using System.Web.Services.Description;
using System.Web.Services.Protocols;

[WebService(Namespace = swTblCLASE_PERSONAS.NS)]
[WebServiceBinding(Name = "swTblCLASE_PERSONASSoap", Namespace = swTblCLASE_PERSONAS.NS)]
public class swTblCLASE_PERSONAS : WebService
{
	public const string NS = "http://tempuri.org/swTblCLASE_PERSONAS/Service1";

	[WebMethod, SoapDocumentMethod(NS + "/SWget_Clase_Personas", RequestNamespace = NS, ResponseNamespace = NS, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
	public DataSet SWget_Clase_Personas(string EsquemaSp, string Esquema, string PNUMERO_COMPANIA, string PTIPO_OBJETO_PERSONAS, string PNUMERO_OBJETO_PERSONAS, string PINSTANCIA_OBJETO_PERSONAS)
	{
		lock (Almacen.Candado)
			return Almacen.Consulta(Almacen.Personas, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, Almacen.Todos(PINSTANCIA_OBJETO_PERSONAS));
	}

	[WebMethod, SoapDocumentMethod(NS + "/SWset_Insert_Clase_Personas", RequestNamespace = NS, ResponseNamespace = NS, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
	public string SWset_Insert_Clase_Personas(string EsquemaSP, string Esquema, string PNUMERO_COMPANIA, string PTIPO_OBJETO_PERSONAS, string PNUMERO_OBJETO_PERSONAS, string PAPELLIDO_PATERNO, string PAPELLIDO_MATERNO, string PNOMBRE, string PESTADO_CIVIL, string PREGIMEN_EST_CIVIL, string PFECHA_NACIMIENTO, string PRFC, string PCURP, string PCEDULA_PROFESIONAL, string PACTIVIDAD, string PE_MAIL, string PTIPO_PERSONA, string PUSUARIO_REGISTRO)
	{
		lock (Almacen.Candado)
		{
			string instancia = Almacen.Siguiente(Almacen.Personas, 3, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS);
			Almacen.Personas.Rows.Add(PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, instancia, PAPELLIDO_PATERNO, PAPELLIDO_MATERNO, PNOMBRE, PESTADO_CIVIL,
				PREGIMEN_EST_CIVIL, PFECHA_NACIMIENTO, PRFC, PCURP, PCEDULA_PROFESIONAL, PACTIVIDAD, PE_MAIL, PTIPO_PERSONA, PUSUARIO_REGISTRO, Esquema);
			return instancia;
		}
	}

	[WebMethod, SoapDocumentMethod(NS + "/SWset_Update_Clase_Personas", RequestNamespace = NS, ResponseNamespace = NS, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
	public string SWset_Update_Clase_Personas(string EsquemaSP, string Esquema, string PNUMERO_COMPANIA, string PTIPO_OBJETO_PERSONAS, string PNUMERO_OBJETO_PERSONAS, string PINSTANCIA_OBJETO_PERSONAS, string PAPELLIDO_PATERNO, string PAPELLIDO_MATERNO, string PNOMBRE, string PESTADO_CIVIL, string PREGIMEN_EST_CIVIL, string PFECHA_NACIMIENTO, string PRFC, string PCURP, string PCEDULA_PROFESIONAL, string PACTIVIDAD, string PE_MAIL, string PTIPO_PERSONA, string PUSUARIO_REGISTRO)
	{
		lock (Almacen.Candado)
		{
			var filas = Almacen.Filas(Almacen.Personas, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PINSTANCIA_OBJETO_PERSONAS);
			foreach (DataRow fila in filas)
				fila.ItemArray = new object[] { PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PINSTANCIA_OBJETO_PERSONAS, PAPELLIDO_PATERNO, PAPELLIDO_MATERNO, PNOMBRE,
					PESTADO_CIVIL, PREGIMEN_EST_CIVIL, PFECHA_NACIMIENTO, PRFC, PCURP, PCEDULA_PROFESIONAL, PACTIVIDAD, PE_MAIL, PTIPO_PERSONA, PUSUARIO_REGISTRO, Esquema };
			return filas.Count.ToString();
		}
	}

	[WebMethod, SoapDocumentMethod(NS + "/SWset_Delete_Clase_Personas", RequestNamespace = NS, ResponseNamespace = NS, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
	public int SWset_Delete_Clase_Personas(string EsquemaSP, string Esquema, string PNUMERO_COMPANIA, string PTIPO_OBJETO_PERSONAS, string PNUMERO_OBJETO_PERSONAS, string PUSUARIO_REGISTRO, DataSet MiDataset)
	{
		int borradas = 0;
		lock (Almacen.Candado)
			foreach (DataRow persona in MiDataset.Tables[0].Rows)
				foreach (DataRow fila in Almacen.Filas(Almacen.Personas, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, persona["INSTANCIA_OBJETO_PERSONAS"].ToString()))
				{
					Almacen.Personas.Rows.Remove(fila);
					borradas++;
				}
		return borradas;
	}

	/// <summary>
	/// The persons SWget_Clase_Personas gives (only those of PTIPO_PERSONA when it is not empty), each with the
	/// catalogue description of its ACTIVIDAD, ESTADO_CIVIL, REGIMEN_EST_CIVIL and TIPO_PERSONA codes: the
	/// detail of that index under the header given for each.
	/// </summary>
	[WebMethod, SoapDocumentMethod(NS + "/SWget_Join_Clasepers_Y_CaterpD", RequestNamespace = NS, ResponseNamespace = NS, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
	public DataSet SWget_Join_Clasepers_Y_CaterpD(string EsquemaSp, string Esquema, string PNUMERO_COMPANIA, string PTIPO_PERSONA, string PCVL_ACTIVIDAD, string PCVL_ESTADO_CIVIL, string PCVL_REGIMEN_EST_CIVIL, string PTIPO_NOM_PERS, string PTIPO_OBJETO_PERSONAS, string PNUMERO_OBJETO_PERSONAS, string PINSTANCIA_OBJETO_PERSONAS)
	{
		string[] campos = { "ACTIVIDAD", "ESTADO_CIVIL", "REGIMEN_EST_CIVIL", "TIPO_PERSONA" };
		string[] cabeceros = { PCVL_ACTIVIDAD, PCVL_ESTADO_CIVIL, PCVL_REGIMEN_EST_CIVIL, PTIPO_NOM_PERS };
		lock (Almacen.Candado)
		{
			DataSet ds = SWget_Clase_Personas(EsquemaSp, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PINSTANCIA_OBJETO_PERSONAS);
			DataTable personas = ds.Tables[0];
			if (PTIPO_PERSONA != "")
				foreach (DataRow fila in personas.Select())
					if (fila["TIPO_PERSONA"].ToString() != PTIPO_PERSONA)
						personas.Rows.Remove(fila);
			for (int i = 0; i < campos.Length; i++)
			{
				DataColumn descripcion = personas.Columns.Add("DESC_" + campos[i]);
				descripcion.SetOrdinal(personas.Columns.Count - 2);
				foreach (DataRow fila in personas.Rows)
				{
					var detalle = Almacen.Filas(Almacen.Catalogos, Esquema, PNUMERO_COMPANIA, cabeceros[i], fila[campos[i]].ToString());
					fila[descripcion] = detalle.Count > 0 ? detalle[0]["pcddescri"] : "";
				}
			}
			return ds;
		}
	}
}
