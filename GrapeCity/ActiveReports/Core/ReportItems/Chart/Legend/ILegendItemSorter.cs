/*
 * Sorts a list of legend item views for a plot area under given legend options and returns a list.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendItemSorter : IInterfaceQueryable
    {
        List<ILegendItemView> SortItems(IChartPlot plotArea, List<ILegendItemView> items, ILegendOptions options);
    }
}
