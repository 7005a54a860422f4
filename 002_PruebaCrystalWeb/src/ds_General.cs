namespace PruebaCrystalWeb
{
	/// <summary>
	/// The report's typed DataSet. wImpresionReporte merges the service's tables into it with
	/// MissingSchemaAction.Add, so it starts empty.
	/// </summary>
	public class ds_General : System.Data.DataSet
	{
		public ds_General()
		{
			DataSetName = "ds_General";
		}
	}
}
