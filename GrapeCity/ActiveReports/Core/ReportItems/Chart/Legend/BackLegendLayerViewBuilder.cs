/*
 * Builds the back legend layer as a LegendLayerViewBase with all four side builders passed as
 * null, so that class supplies its default positioned builder for each side.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class BackLegendLayerViewBuilder : ILegendLayerViewBuilder
	{
		public ILegendLayerView _buildLegendLayerView(IChartPlot plotArea, List<ILegendView> legends)
		{
			return new LegendLayerViewBase(plotArea, legends, null, null, null, null);
		}

		public BackLegendLayerViewBuilder() : base()
		{
		}
	}
}
