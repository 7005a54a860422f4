// Stands in for Crystal Reports' report engine (CrystalDecisions.CrystalReports.Engine.ReportClass),
// a renderer that needs Windows and that no registry here serves. It keeps the report's data and
// exports its rows as plain text, a line each.
using System;
using System.Data;
using System.IO;
using System.Text;

namespace CrystalDecisions.CrystalReports.Engine
{
	public class ReportClass
	{
		internal DataSet Datos;

		public void SetDataSource(DataSet dataSet)
		{
			Datos = dataSet;
		}

		/// <summary>
		/// formato is the export format number as the caller passes it (5 PDF, 4 Excel); the
		/// stand-in writes the same text for each: every row of every table, its fields separated by tabs.
		/// </summary>
		public Stream ExportToStream(int formato)
		{
			MemoryStream salida = new MemoryStream();
			using (StreamWriter escritor = new StreamWriter(salida, new UTF8Encoding(false), 1024, true))
				foreach (DataTable tabla in Datos.Tables)
					foreach (DataRow fila in tabla.Rows)
						escritor.WriteLine(string.Join("\t", fila.ItemArray));
			salida.Position = 0;
			return salida;
		}
	}
}
