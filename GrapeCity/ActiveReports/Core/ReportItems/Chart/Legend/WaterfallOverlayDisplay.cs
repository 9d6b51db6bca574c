/*
 * Overlay definition shown before the series that builds a WaterfallOverlayView for a bar plot
 * view and returns null for any other plot view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallOverlayDisplay : OverlayDefinitionBase<ChartDataSource>
	{
		public WaterfallOverlayDisplay(IPlotDefinition plotDefinition, ChartDataSource dataSource) : base(plotDefinition, dataSource, GrapeCity.DataVisualization.Options.OverlayDisplay.BeforeSeries)
		{
		}

		public override IOverlayItemView _buildOverlayView(IPlotView plotView)
		{
			if (plotView is BarPlotView)
			{
				return new WaterfallOverlayView<BarPlotView, ChartDataSource, WaterfallOverlayDisplay>((BarPlotView)plotView, this);
			}
			return null;
		}
	}
}
