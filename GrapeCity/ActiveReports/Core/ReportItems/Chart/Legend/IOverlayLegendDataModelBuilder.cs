/*
 * Builds an overlay legend model for a plot definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IOverlayLegendDataModelBuilder : IInterfaceQueryable
    {
        ILegend _buildOverlayLegendDataModel(IPlotDefinition plot);
    }
}
