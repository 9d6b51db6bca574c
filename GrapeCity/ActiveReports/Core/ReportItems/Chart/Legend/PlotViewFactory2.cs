/*
 * Creates a plot area view inside a layout root view from a plot area definition of type
 * TDefinition.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal delegate IPlotAreaView PlotViewFactory2<TDefinition>(ILayoutRootView diagram, TDefinition diagramDefinition) where TDefinition : IPlotAreaDefinition;
}
