/*
 * Holds the layout type string that CartesianCoordinateSystemView2 reports and CartesianPlugin
 * checks.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SwingXyLayoutInfo
    {
        public const string _layoutType = "SwingXy";
    }
}
