// Stands in for Crystal Reports' web viewer (CrystalDecisions.Web.CrystalReportViewer), a renderer
// that needs Windows and that no registry here serves. It shows the report's data as HTML tables.
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Web
{
	public class CrystalReportViewer : WebControl
	{
		public CrystalReportViewer() : base(HtmlTextWriterTag.Div)
		{
		}

		public object ReportSource { get; set; }

		protected override void RenderContents(HtmlTextWriter writer)
		{
			ReportClass reporte = ReportSource as ReportClass;
			if (reporte == null || reporte.Datos == null)
				return;
			foreach (DataTable tabla in reporte.Datos.Tables)
			{
				writer.Write("<table border=\"1\"><tr>");
				foreach (DataColumn columna in tabla.Columns)
					writer.Write("<th>" + HttpUtility.HtmlEncode(columna.ColumnName) + "</th>");
				writer.Write("</tr>");
				foreach (DataRow fila in tabla.Rows)
				{
					writer.Write("<tr>");
					foreach (object campo in fila.ItemArray)
						writer.Write("<td>" + HttpUtility.HtmlEncode(campo.ToString()) + "</td>");
					writer.Write("</tr>");
				}
				writer.Write("</table>");
			}
		}
	}
}
