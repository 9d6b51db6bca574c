/*
 * Builds a point visibility rule for a plot view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPointVisibilityBuilder : IInterfaceQueryable
    {
        IPointVisibilityRule _buildPointVisibilityPolicy(IPlotView container);
    }
}
