/*
 * Builds an IVisualOrderProvider for hover behavior from a plot definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IHoverBehaviorBuilder : IInterfaceQueryable
    {
        IVisualOrderProvider _buildHoverBehaviorPolicy(IPlotDefinition model);
    }
}
