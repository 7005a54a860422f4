// Needs the host running (bash run.sh test starts it): the app at http://localhost/PruebaCrystalWeb,
// with the stand-in persons service and its seed data (stubs/SIA_NET/App_Data/datos.xml).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;

namespace PruebaCrystalWeb.Tests
{
	/// <summary>
	/// Each test works the pages over HTTP the way a browser would. It fetches wParametros.aspx and
	/// posts it back, then posts the page that comes back to wImpresionReporte.aspx, and the shared
	/// cookies keep the session alive between requests.
	/// </summary>
	public class PaginasTests
	{
		private const string Raiz = "http://localhost/PruebaCrystalWeb/";
		/// <summary>
		/// xUnit builds a new class instance for each test, so each test starts with an empty
		/// container and its own session.
		/// </summary>
		private readonly CookieContainer galletas = new CookieContainer();

		/// <summary>
		/// With no fields this is a GET. With fields it is a form POST whose pairs are URL-escaped
		/// and joined by "&amp;", so {a: "x y"} is sent as "a=x%20y".
		/// </summary>
		private HttpWebResponse Pide(string pagina, Dictionary<string, string> campos = null)
		{
			HttpWebRequest peticion = (HttpWebRequest)WebRequest.Create(Raiz + pagina);
			peticion.CookieContainer = galletas;
			if (campos != null)
			{
				List<string> pares = new List<string>();
				foreach (KeyValuePair<string, string> campo in campos)
					pares.Add(Uri.EscapeDataString(campo.Key) + "=" + Uri.EscapeDataString(campo.Value));
				byte[] cuerpo = Encoding.UTF8.GetBytes(string.Join("&", pares));
				peticion.Method = "POST";
				peticion.ContentType = "application/x-www-form-urlencoded";
				using (Stream salida = peticion.GetRequestStream())
					salida.Write(cuerpo, 0, cuerpo.Length);
			}
			return (HttpWebResponse)peticion.GetResponse();
		}

		private static string Texto(HttpWebResponse respuesta)
		{
			// Decoding the HTML lets the assertions compare plain text such as "García", and the
			// using block also disposes the response.
			using (respuesta)
			using (StreamReader lector = new StreamReader(respuesta.GetResponseStream(), Encoding.UTF8))
				return WebUtility.HtmlDecode(lector.ReadToEnd());
		}

		/// <summary>Posts the form back with its hidden fields (__VIEWSTATE, __EVENTVALIDATION...) and the given name/value pairs.</summary>
		private HttpWebResponse Envia(string pagina, string html, params string[] campos)
		{
			Dictionary<string, string> datos = new Dictionary<string, string>();
			// The pattern requires the attributes in the order type, name, id, value; a hidden
			// input written any other way is not posted back.
			foreach (Match oculto in Regex.Matches(html, "<input type=\"hidden\" name=\"([^\"]*)\" id=\"[^\"]*\" value=\"([^\"]*)\""))
				datos[oculto.Groups[1].Value] = oculto.Groups[2].Value;
			// campos alternates names and values, and a given name overrides a hidden field of the
			// same name.
			for (int i = 0; i < campos.Length; i += 2)
				datos[campos[i]] = campos[i + 1];
			return Pide(pagina, datos);
		}

		private string AbreReporte(string esquema)
		{
			string html = Texto(Pide("wParametros.aspx"));
			// Posting the Reporte button with user, company and schema returns the report page,
			// whose HTML the later posts reuse.
			return Texto(Envia("wParametros.aspx", html, "txt_Usuario", "admin", "txt_IDcomp", "1", "txt_Esquema", esquema, "Reporte", "Reporte"));
		}

		[Fact]
		public void Parametros_AbreElReporteConLaPersona()
		{
			string html = AbreReporte("DEMO");
			Assert.Contains("<td>García</td><td>López</td><td>Juan</td>", html);
			Assert.DoesNotContain("No hay registros", html);
		}

		[Theory]
		[InlineData("5", "application/pdf", "NombreArchivo.pdf")]
		[InlineData("4", "application/vnd.ms-excel", "NombreArchivo.xls")]
		public void Descargar_EntregaElArchivoConLosDatos(string formato, string tipo, string nombre)
		{
			string html = AbreReporte("DEMO");
			// The download is read as text because the export writes tab-separated rows whatever
			// the chosen format.
			using (HttpWebResponse respuesta = Envia("wImpresionReporte.aspx", html, "ddl_Formato", formato, "btn_Desacargar", "Descargar"))
			{
				Assert.Equal(tipo, respuesta.ContentType);
				Assert.Equal("attachment;filename=" + nombre, respuesta.Headers["Content-Disposition"]);
				string archivo = Texto(respuesta);
				Assert.StartsWith("1\t79\t18\t4\tGarcía\tLópez\tJuan\t", archivo);
				Assert.DoesNotContain("<html", archivo);
			}
		}

		[Fact]
		public void Liga_LlevaAPruebaDoc()
		{
			string html = AbreReporte("DEMO");
			// Setting __EVENTTARGET imitates the link's postback, and HttpWebRequest follows the
			// redirect, so ResponseUri is the final page.
			using (HttpWebResponse respuesta = Envia("wImpresionReporte.aspx", html, "__EVENTTARGET", "LinkButton1"))
			{
				Assert.Equal(Raiz + "prueba.doc", respuesta.ResponseUri.ToString());
				Assert.Equal(HttpStatusCode.OK, respuesta.StatusCode);
			}
		}

		[Fact]
		public void EsquemaSinPersonas_NoHayRegistros()
		{
			// The test expects schema "NADA" to return no persons, so the page shows the message
			// and no table.
			string html = AbreReporte("NADA");
			Assert.Contains("<span id=\"lbl_Mensaje\">No hay registros</span>", html);
			Assert.DoesNotContain("<table", html);
		}
	}
}
