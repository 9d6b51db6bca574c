/*
 * Delegate type that turns a chart definition of type TDefinition into an IChartView.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal delegate IChartView ChartViewFactory<TDefinition>(TDefinition context) where TDefinition : IChartDefinition;
}
