/*
 * Base rectangle layout that returns the given rectangle unchanged, whatever the animate flag, and
 * answers one interface name. RectangleBarViewLayout derives from it and extends queryInterface.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BaseViewLayout : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IRectangleLayout, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IInterfaceQueryable
    {
        public virtual IRectangle layout(IRectangle rectangle, bool animate)
        {
            return rectangle;
        }

        /// <summary>
        /// Unrecognised names give null, so derived classes run their own check first and fall back
        /// to this one.
        /// </summary>
        public virtual IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 57725)) {
                return this;
            }
            return null;
        }
    }
}
