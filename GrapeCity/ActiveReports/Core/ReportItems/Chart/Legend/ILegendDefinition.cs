/*
 * Legend definition with an overlay symbol provider and a builder for its legend item models.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendDefinition : IPluginHost, IPluginObjectProvider
    {
        // property
        ILegendSymbolProvider _overlayLegendDefinition { get; }

        // method
        ILegendItemModelBuilder _getLegendItemsBuilder();
    }
}
