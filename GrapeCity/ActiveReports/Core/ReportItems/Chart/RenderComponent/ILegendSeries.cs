namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
	using GrapeCity.ActiveReports.Extensibility.Rendering.Components;

	/// <summary>
	/// Interface for a legend serie object
	/// </summary>
	public interface ILegendSeries
	{
		/// <summary>
		/// Visibility of the legend
		/// </summary>
		bool Hidden { get; }

		/// <summary>
		/// Orientation of the legend e.g. orientation = "Vertical"
		/// </summary>
		Orientation Orientation { get; }

		/// <summary>
		/// Position of the legend e.g. position = "Bottom"
		/// </summary>
		Position Position { get; }

		/// <summary>
		/// Legend style
		/// </summary>
		IStyle Style { get; }

		/// <summary>
		/// Style of legend's text portion
		/// </summary>
		IStyle TextStyle { get; }

		/// <summary>
		/// Title for the legend
		/// </summary>
		string Title { get; }

		/// <summary>
		/// The style of legend's title
		/// </summary>
		IStyle TitleStyle { get; }

		/// <summary>
		/// Size limits of the legend; null sets no limit here.
		/// </summary>
		double? MaxWidth { get; }
		double? MaxHeight { get; }
		string IconColor { get; }

		/// <summary>
		/// Mode, point collection, range options and type together describe what the legend lists.
		/// </summary>
		LegendMode Mode { get; }
		/// <summary>
		/// Points are indexed by series and category through the two-index indexer.
		/// </summary>
		IPointCollection<IPlotLegendPoint> PointCollection { get; }
		/// <summary>
		/// Each range option carries an upper bound and a title.
		/// </summary>
		IItemCollection<ILegendRangeOption> RangeOptions { get; }
		LegendType Type { get; }
	}
}
