/*
 * Builds a size calculator for a given plot area view.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISizeCalculatorBuilder : IInterfaceQueryable
    {
        ISizeCalculator build(IPlotAreaView diagramView);
    }
}
