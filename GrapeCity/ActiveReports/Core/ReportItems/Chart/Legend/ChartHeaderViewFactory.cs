/*
 * Delegate type that produces a FooterView from a chart view and an IFooter option.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal delegate FooterView ChartHeaderViewFactory(IChartView renderContext, IFooter option);
}
