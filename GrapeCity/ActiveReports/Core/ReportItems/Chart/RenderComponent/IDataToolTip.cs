namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Interface for a data tooltip object
	/// </summary>
	public interface IDataToolTip
	{
		/// <summary>
		/// Value of the tooltip
		/// </summary>
		object Value { get; }

		/// <summary>
		/// Format of the value
		/// </summary>
		string Format { get; }
	}
}
