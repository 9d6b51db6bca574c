/*
 * Configures the base legend symbol builder with two flags and makes OverlayLegendSymbolView the
 * default symbol for every plot definition.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend{
internal class OverlayFactory:LegendSymbolViewBuilder2{
public OverlayFactory(bool firstFlag=false,bool secondFlag=true):base(firstFlag,secondFlag){
}
protected override ILegendSymbolView CreateDefaultSymbolView(ILegendItemView itemView,IPlotDefinition plotDefinition){
return new OverlayLegendSymbolView(itemView);
}
}
}
