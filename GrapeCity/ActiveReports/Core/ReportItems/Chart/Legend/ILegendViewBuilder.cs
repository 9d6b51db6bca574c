/*
 * Builds a legend view for one legend within a plot area.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendViewBuilder : IInterfaceQueryable
    {
        ILegendView _buildLegendView(IChartPlot plotArea, ILegend legend);
    }
}
