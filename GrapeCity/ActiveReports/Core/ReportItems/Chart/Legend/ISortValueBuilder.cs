/*
 * Builds the ChartValue a legend item sorts by under a given sort order.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISortValueBuilder
    {
        ChartValue _buildSortValue(ILegendItemData item, ISortOrder order);
    }
}
