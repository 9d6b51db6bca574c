namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	using GrapeCity.ActiveReports.Extensibility.Rendering.Components;

	/// <summary>
	/// Interface for a plot area object
	/// </summary>
	public interface IPlotArea
	{
		/// <summary>
		/// Collection of the axes on the plot area
		/// </summary>
		IItemCollection<IAxis> Axes { get; }

		/// <summary>
		/// The style of the plot area
		/// </summary>
		IStyle Style { get; }
	}
}
