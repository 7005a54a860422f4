<%@ WebService Language="C#" Class="swTblCATERPD" %>
// Stands in for the ERP's catalogue detail service swTblCATERPD, answering the library's proxy
// from the in-memory store in App_Code/Almacen.cs. EsquemaSP is taken and not used.
using System.Data;
using System.Web.Services;
using System.Web.Services.Description;
using System.Web.Services.Protocols;

[WebService(Namespace = swTblCATERPD.NS)]
[WebServiceBinding(Name = "swTblCATERPDSoap", Namespace = swTblCATERPD.NS)]
public class swTblCATERPD : WebService
{
	public const string NS = "http://tempuri.org/swTblCATERPD/Service1";

	[WebMethod, SoapDocumentMethod(NS + "/SWGetDetalleCatalogos", RequestNamespace = NS, ResponseNamespace = NS, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
	public DataSet SWGetDetalleCatalogos(string EsquemaSP, string EsquemaDatos, string Numero_Cia, string IndiceCabecero, string IndiceDetalle)
	{
		lock (Almacen.Candado)
			return Almacen.Consulta(Almacen.Catalogos, EsquemaDatos, Numero_Cia, IndiceCabecero, Almacen.Todos(IndiceDetalle));
	}

	[WebMethod, SoapDocumentMethod(NS + "/SWsetInsert_CATERPD", RequestNamespace = NS, ResponseNamespace = NS, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
	public string SWsetInsert_CATERPD(string EsquemaSP, string Esquema, string PNUMERO_COMPANIA, string PINDICEH, string PCLAVE, string PDESCRIPCION, string PUSUARIO)
	{
		lock (Almacen.Candado)
		{
			string indiced = Almacen.Siguiente(Almacen.Catalogos, 2, Esquema, PNUMERO_COMPANIA, PINDICEH);
			Almacen.Catalogos.Rows.Add(PNUMERO_COMPANIA, PINDICEH, indiced, PCLAVE, PDESCRIPCION, Esquema);
			return indiced;
		}
	}

	[WebMethod, SoapDocumentMethod(NS + "/SWSetUpdateClass_CATERPD", RequestNamespace = NS, ResponseNamespace = NS, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
	public string SWSetUpdateClass_CATERPD(string esquemaSP, string esquema, string pcdnumcia, string pcdindiceh, string pcdindiced, string pclave, string pcddescri, string pusuario_registro)
	{
		lock (Almacen.Candado)
		{
			var filas = Almacen.Filas(Almacen.Catalogos, esquema, pcdnumcia, pcdindiceh, pcdindiced);
			foreach (DataRow fila in filas)
			{
				fila["pclave"] = pclave;
				fila["pcddescri"] = pcddescri;
			}
			return filas.Count.ToString();
		}
	}

	[WebMethod, SoapDocumentMethod(NS + "/SWSetDeleteClass_CATERPD", RequestNamespace = NS, ResponseNamespace = NS, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
	public string SWSetDeleteClass_CATERPD(string esquemaSP, string esquema, string pcdnumcia, string pcdindiceh, string pusuario_registro, DataSet MiDataset)
	{
		int borradas = 0;
		lock (Almacen.Candado)
			foreach (DataRow detalle in MiDataset.Tables[0].Rows)
				foreach (DataRow fila in Almacen.Filas(Almacen.Catalogos, esquema, pcdnumcia, pcdindiceh, detalle[2].ToString()))
				{
					Almacen.Catalogos.Rows.Remove(fila);
					borradas++;
				}
		return borradas.ToString();
	}
}
