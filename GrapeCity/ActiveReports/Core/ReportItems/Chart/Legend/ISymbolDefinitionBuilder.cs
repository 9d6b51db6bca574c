/*
 * Builds one symbol definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISymbolDefinitionBuilder : IInterfaceQueryable
    {
        ISymbolDefinition buildSymbolDefinition();
    }
}
