/*
 * Computes horizontal and vertical view sizes from a viewport size, a plot area view and an
 * optional title value.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISizeCalculator
    {
        double horizontalViewSize(double viewport, IPlotAreaView diagramView, double? title);
        double verticalViewSize(double viewport, IPlotAreaView diagramView, double? title);
    }

}
