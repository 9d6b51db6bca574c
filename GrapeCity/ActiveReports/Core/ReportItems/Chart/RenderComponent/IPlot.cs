namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
	using GrapeCity.ActiveReports.Extensibility.Rendering.Components;

	/// <summary>
	/// Interface for plot object which contains series
	/// </summary>
	public interface IPlot
	{
		/// <summary>
		/// Name of the data collection
		/// </summary>
		string DataCollectionName { get; }

		/// <summary>
		/// Data element output of the plot
		/// </summary>
		DataElementOutput DataElementOutput { get; }

		/// <summary>
		/// Name of the data element
		/// </summary>
		string DataElementName { get; }

		/// <summary>
		/// Name of the plot
		/// </summary>
		string Name { get; }

		/// <summary>
		/// Type of the plot
		/// </summary>
		PlotType Type { get; }

		/// <summary>
		/// The collection of data point objects on this plot
		/// </summary>
		IPointCollection<IPlotDataPoint> DataPointCollection { get; }

		/// <summary>
		/// The color legend of this plot
		/// </summary>
		ILegendSeries ColorLegend { get; }

		/// <summary>
		/// The size legend of this plot
		/// </summary>
		ILegendSeries SizeLegend { get; }

		/// <summary>
		/// The shape legend of this plot
		/// </summary>
		ILegendSeries ShapeLegend { get; }

		/// <summary>
		/// The number of the series
		/// </summary>
		int SeriesCount { get; }

		/// <summary>
		/// The number of the category
		/// </summary>
		int CategoriesCount { get; }
		
		/// <summary>
		/// Plot definition this render plot was built from.
		/// </summary>
		Core.ReportItems.Chart.Definition.Plot Definition { get; }
		/// <summary>
		/// Settings for drawing this plot, such as bars, clipping, overlays and labels.
		/// </summary>
		IPlotConfig Config { get; }
	}
}
