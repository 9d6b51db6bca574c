/*
 * View-layout builder that claims a chart element only when it resolves to a bar plot reporting
 * rectangle bars. It lays out with BaseViewLayout's unchanged-rectangle layout.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RectangleBarViewLayout : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.BaseViewLayout, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IViewLayoutBuilder, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IInterfaceQueryable
    {
        /// <summary>
        /// A null plot view fails the type test, so it needs no separate null check. Non-rectangle
        /// bars and other plot types yield null.
        /// </summary>
        public IInterfaceQueryable buildViewLayout(IChartElement3 element)
        {
            IPlotView b = ChartDefaults._toPlotView(element);
            if (b is BarPlotView) {
                if ((b as BarPlotView)._isRectangleBar()) {
                    return this;
                }
            }
            return null;
        }

        /// <summary>
        /// Checks its own interface name, then BaseViewLayout's, so one instance answers for both
        /// names.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 60004)) {
                return this;
            }
            return base.queryInterface(interfaceName);
        }
    }
}
