/*
 * Symbol definition bound to a ChartValue that also exposes an underlying symbol definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISymbolWithDataDefinition : ISymbolDefinition
    {
        ChartValue value { get; }
        ISymbolDefinition symbolDefinition { get; }
    }
}
