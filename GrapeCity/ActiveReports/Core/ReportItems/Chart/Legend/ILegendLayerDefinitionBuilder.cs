/*
 * Builds a legend layer definition from a plugin setting.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendLayerDefinitionBuilder : IInterfaceQueryable
    {
        ILegendLayerDefinition _buildLegendLayerDefinition(IPlugin setting);
    }
}
