/*
 * Builds a legend layer view from a plot area and a list of legend views.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendLayerViewBuilder
    {
        ILegendLayerView _buildLegendLayerView(IChartPlot plotArea, List<ILegendView> legendViews);
    }
}
