namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Interface for a legend range option
	/// </summary>
	public interface ILegendRangeOption
	{
		/// <summary>
		/// Upper bound of the range
		/// </summary>
		double To { get; }

		/// <summary>
		/// Title of the range
		/// </summary>
		string Title { get; }
	}
}
