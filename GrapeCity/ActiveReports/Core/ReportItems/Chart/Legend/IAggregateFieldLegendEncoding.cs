/*
 * Legend encoding backed by an aggregate field, whose definition comes back from its getter as a
 * DataLegendSource.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IAggregateFieldLegendEncoding : ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
    {
        //method
        DataLegendSource _getAggregateFieldLegendEncodingDefinition();
    }
}
