/*
 * Base donut-shape layout that returns the shape unchanged, whatever the animate flag, and answers
 * one interface name. AxisModeViewLayout derives from it.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultViewLayout : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.LayoutManager, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IInterfaceQueryable
    {
        public virtual IDonutShape layout(IDonutShape shape, bool animate)
        {
            return shape;
        }

        /// <summary>
        /// Other names give null, so derived classes check their own name first and then call this.
        /// </summary>
        public virtual IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 62738)) {
                return this;
            }
            return null;
        }
    }
}
