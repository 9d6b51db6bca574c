/*
 * Delegate type that produces a HeaderView from a chart view and an IHeader option.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal delegate HeaderView ChartFooterViewFactory(IChartView renderContext, IHeader option);
}
