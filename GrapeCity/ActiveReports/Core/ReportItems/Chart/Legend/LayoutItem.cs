/*
 * Holds one legend view together with its bounds and margin, for LegendLayouter to position.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LayoutItem
    {
        public IRectangle Bounds { get; set; }
        public ILegendView View { get; set; }
        public MarginOption margin { get; set; }
    }
}
