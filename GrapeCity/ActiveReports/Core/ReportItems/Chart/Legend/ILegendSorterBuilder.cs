/*
 * Builds a legend item sorter for one legend.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendSorterBuilder : IInterfaceQueryable
    {
        ILegendItemSorter build(ILegend legend);
    }
}
