namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
	using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
	using System.Collections.Generic;

	/// <summary>
	/// Interface for a chart object
	/// </summary>
	public interface IChart : IDataRegion, IOverflowItem, IReportItem, IRenderComponent, System.IServiceProvider, IDocumentMapItem, ISectionRegion, IPageRegion, IStaticItem
	{
		/// <summary>
		/// Chart footer
		/// </summary>
		IHeaderFooter Footer { get; }

		/// <summary>
		/// Chart header
		/// </summary>
		IHeaderFooter Header { get; }

		/// <summary>
		/// Plot colors
		/// </summary>
		ChartPalette Palette { get; }

		/// <summary>
		/// Custom colors
		/// </summary>
		string[] CustomPalette { get; }

		/// <summary>
		/// Returns the corresponding plot area object
		/// </summary>
		IPlotArea PlotArea { get; }

		/// <summary>
		/// The collection of plots on the chart
		/// </summary>
		IItemCollection<IPlot> Plots { get; }

		/// <summary>
		/// Actions of this chart, each looked up by a string key.
		/// </summary>
		IDictionary<string, IAction> Actions { get; }
	}
}
