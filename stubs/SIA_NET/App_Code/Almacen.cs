// Stand-in for the ERP's database behind its catalogue and persons services: one store for both,
// held in memory and seeded from App_Data/datos.xml, where a field left out is "". Each row belongs
// to a schema (ESQUEMA).
using System;
using System.Collections.Generic;
using System.Data;
using System.Web.Hosting;

public static class Almacen
{
	public static readonly object Candado = new object();
	public static readonly DataTable Catalogos = Tabla("CATERPD", "pcdnumcia", "pcdindiceh", "pcdindiced", "pclave", "pcddescri");
	public static readonly DataTable Personas = Tabla("CLASE_PERSONAS", "NUMERO_COMPANIA", "TIPO_OBJETO_PERSONAS", "NUMERO_OBJETO_PERSONAS",
		"INSTANCIA_OBJETO_PERSONAS", "APELLIDO_PATERNO", "APELLIDO_MATERNO", "NOMBRE", "ESTADO_CIVIL", "REGIMEN_EST_CIVIL", "FECHA_NACIMIENTO",
		"RFC", "CURP", "CEDULA_PROFESIONAL", "ACTIVIDAD", "E_MAIL", "TIPO_PERSONA", "USUARIO_REGISTRO");

	static Almacen()
	{
		DataSet ds = new DataSet("Datos");
		ds.Tables.Add(Catalogos);
		ds.Tables.Add(Personas);
		ds.ReadXml(HostingEnvironment.MapPath("~/App_Data/datos.xml"), XmlReadMode.IgnoreSchema);
	}

	static DataTable Tabla(string nombre, params string[] columnas)
	{
		DataTable tabla = new DataTable(nombre);
		foreach (string columna in columnas)
			tabla.Columns.Add(columna).DefaultValue = "";
		tabla.Columns.Add("ESQUEMA");
		return tabla;
	}

	/// <summary>A key of "" or "0" asks for every row: null, which Filas skips.</summary>
	public static string Todos(string clave)
	{
		return clave == "" || clave == "0" ? null : clave;
	}

	/// <summary>Rows of the schema whose first columns equal the keys, in order; a null key matches any value.</summary>
	public static List<DataRow> Filas(DataTable tabla, string esquema, params string[] claves)
	{
		List<DataRow> filas = new List<DataRow>();
		foreach (DataRow fila in tabla.Rows)
		{
			bool coincide = Convert.ToString(fila["ESQUEMA"]) == esquema;
			for (int i = 0; coincide && i < claves.Length; i++)
				coincide = claves[i] == null || Convert.ToString(fila[i]) == claves[i];
			if (coincide)
				filas.Add(fila);
		}
		return filas;
	}

	/// <summary>The rows that Filas finds, without ESQUEMA, each ending with the error-handler column DsCancelado = "1".</summary>
	public static DataSet Consulta(DataTable tabla, string esquema, params string[] claves)
	{
		DataTable resultado = tabla.Clone();
		resultado.Columns.Remove("ESQUEMA");
		resultado.Columns.Add("DsCancelado");
		foreach (DataRow fila in Filas(tabla, esquema, claves))
		{
			DataRow nueva = resultado.NewRow();
			for (int i = 0; i < resultado.Columns.Count - 1; i++)
				nueva[i] = fila[i];
			nueva["DsCancelado"] = "1";
			resultado.Rows.Add(nueva);
		}
		DataSet ds = new DataSet();
		ds.Tables.Add(resultado);
		return ds;
	}

	/// <summary>One more than the highest number in the column among the rows that Filas finds.</summary>
	public static string Siguiente(DataTable tabla, int columna, string esquema, params string[] claves)
	{
		int maximo = 0;
		foreach (DataRow fila in Filas(tabla, esquema, claves))
			maximo = Math.Max(maximo, Convert.ToInt32(fila[columna]));
		return (maximo + 1).ToString();
	}
}
