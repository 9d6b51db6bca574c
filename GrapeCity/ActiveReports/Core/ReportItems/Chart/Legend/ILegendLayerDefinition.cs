/*
 * Legend layer definition with builders for the front and back legend layer views and a legend
 * view builder.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendLayerDefinition
    {
        // property
        ILegendLayerViewBuilder _frontLegendLayerViewBuilder { get; }
        ILegendLayerViewBuilder _backLegendLayerViewBuilder { get; }

        // method
        ILegendViewBuilder _getLegendViewBuilder();
    }
}
