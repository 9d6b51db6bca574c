/*
 * Builds a new CenterGridLayout for each request with a non-null context, ignoring the plugin, and
 * answers queryInterface with itself for one looked-up name only.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class SunburstLayoutBuilder : ILayoutBuilder, IInterfaceQueryable {
        public IInterfaceQueryable queryInterface(string interfaceName) {
            return (interfaceName == ResourceStrings.LookupString("", 61707) ? 0 : 1) == 0 ? this : null;
        }
        public PlotViewLayout _buildPlotViewLayout(ChartContext2 context, IPlugin plugin) {
            return (context == null ? 0 : 1) != 0 ? new CenterGridLayout() : null;
        }
    }
}
