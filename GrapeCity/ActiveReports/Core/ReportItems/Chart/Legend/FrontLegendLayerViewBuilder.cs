/*
 * Factory for the front legend layer: each call wraps the given plot area and legends in a new
 * FrontLegendLayerView, which keeps only the legends it handles.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class FrontLegendLayerViewBuilder : ILegendLayerViewBuilder
	{
		public ILegendLayerView _buildLegendLayerView(IChartPlot plotArea, List<ILegendView> legends)
		{
			return new FrontLegendLayerView(plotArea, legends);
		}

		public FrontLegendLayerViewBuilder() : base()
		{
		}
	}
}
