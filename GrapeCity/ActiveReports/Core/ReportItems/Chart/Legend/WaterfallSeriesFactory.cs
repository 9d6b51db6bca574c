/*
 * Group view for waterfall plots that builds each series as a WaterfallPointFactory, passing
 * itself as that series' group view; the series index is not used.
 */
using GrapeCity.DataVisualization.Core.Font;
using GrapeCity.DataVisualization.Mathematics;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallSeriesFactory<TDefinition, TPlotView> : PointLabelFactory<TDefinition, TPlotView> where TDefinition : IWaterfallPlotDefinition where TPlotView : CartesianPlotView3, IDefinitionProvider<TDefinition>
	{
		public WaterfallSeriesFactory(TPlotView plotView, CartesianGroupData groupData) : base(plotView, groupData)
		{
		}

		protected override ICartesianSeriesView CreateSeriesView(SeriesData seriesData, int index)
		{
			return new WaterfallPointFactory<TDefinition, WaterfallSeriesFactory<TDefinition, TPlotView>>(this, seriesData);
		}
	}
}
