/*
 * Outcome of a hit test: the tested point, the chart element hit and an untyped extra value.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IHitTestResult
    {
        IPoint2 point { get; }
        IChartElement3 model { get; }
        object addition { get; }
    }
}
