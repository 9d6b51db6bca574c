/*
 * Combines legend item data and symbol data, with a builder for the symbol style.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendSymbolDefinition : ILegendItemData, ILegendSymbolData, ILegendItemColor, IInterfaceQueryable
    {
        ILegendSymbolStyleBuilder _getLegendSymbolStyleBuilder();
    }
}
