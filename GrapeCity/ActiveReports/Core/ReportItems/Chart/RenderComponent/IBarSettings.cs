namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Interface for bar settings
	/// </summary>
	public interface IBarSettings
	{
		/// <summary>
		/// Width of the bottom
		/// </summary>
		double? BottomWidth { get; }

		/// <summary>
		/// Height the necking zone
		/// </summary>
		double? NeckHeight { get; }

		/// <summary>
		/// The overlap between two bars
		/// </summary>
		double? Overlap { get; }

		/// <summary>
		/// Width of the top
		/// </summary>
		double? TopWidth { get; }

		/// <summary>
		/// Width of the bar
		/// </summary>
		double? Width { get; }
	}
}
