/*
 * Builds an IChartDefinition from chart data, the data source collection, the plugin registry and
 * an image info builder.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IChartDefinitionBuilder : IInterfaceQueryable
    {
        IChartDefinition _buildDvDefinition(IChartData2 data, IDataSourceCollection dataSources, PluginRegistry pluginCollection, IImageInfoBuilder imageBuilder);
    }
}
