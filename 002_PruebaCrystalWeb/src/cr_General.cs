namespace PruebaCrystalWeb
{
	/// <summary>
	/// The report that the Crystal designer generates from cr_General.rpt. No .rpt can be made here,
	/// so the class stands in its plainest form: the report engine's ReportClass.
	/// </summary>
	public class cr_General : CrystalDecisions.CrystalReports.Engine.ReportClass
	{
	}
}
