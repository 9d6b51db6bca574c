/*
 * A view-layout builder that claims a chart element only when it resolves to a bar plot drawn with
 * a radial or polygonal axis. For its layout it uses the donut-shape pass-through inherited from
 * DefaultViewLayout.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisModeViewLayout : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DefaultViewLayout, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IViewLayoutBuilder, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IInterfaceQueryable
    {
        /// <summary>
        /// Returns null when there is no plot view, when the plot is not a bar plot, or when the
        /// bar plot uses another axis mode. Only radial and polygonal bars get this builder.
        /// </summary>
        public IInterfaceQueryable buildViewLayout(IChartElement3 element)
        {
            IPlotView b = ChartDefaults._toPlotView(element);
            if (b != null) {
                if (b is BarPlotView) {
                    GrapeCity.DataVisualization.Options.AxisMode c = (b as BarPlotView)._getAxisMode();
                    if (c == GrapeCity.DataVisualization.Options.AxisMode.Radial || c == GrapeCity.DataVisualization.Options.AxisMode.Polygonal) {
                        return this;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Checks its own interface name first, then defers any other name to DefaultViewLayout's
        /// check.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 63699)) {
                return this;
            }
            return base.queryInterface(interfaceName);
        }
    }
}
