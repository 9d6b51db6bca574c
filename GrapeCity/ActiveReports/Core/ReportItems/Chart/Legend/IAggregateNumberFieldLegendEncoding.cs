/*
 * Aggregate field legend encoding that returns a number field encoding definition in addition to
 * the inherited DataLegendSource getter.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IAggregateNumberFieldLegendEncoding : IAggregateFieldLegendEncoding, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
    {
        INumberFieldEncoding _getAggregateNumberFieldLegendEncodingDefinition();
    }
}
