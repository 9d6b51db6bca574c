/*
 * Aggregate field legend encoding that also returns a bin field encoding definition from its own
 * getter.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IAggregateBinFieldLegendEncoding : IAggregateFieldLegendEncoding, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
    {
        IBinFieldEncoding _getAggregateBinFieldLegendEncodingDefinition();
    }
}
