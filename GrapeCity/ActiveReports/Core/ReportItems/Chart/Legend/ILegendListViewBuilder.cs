/*
 * Builds a legend list view from a legend layer view and a list of legend views.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendListViewBuilder
    {
        ILegendListView _buildLegendListView(ILegendLayerView layerView, List<ILegendView> legendViews);
    }
}
