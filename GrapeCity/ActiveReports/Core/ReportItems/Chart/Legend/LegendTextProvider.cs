/*
 * Parameterless callback that produces legend text when called.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal delegate string LegendTextProvider();
}
