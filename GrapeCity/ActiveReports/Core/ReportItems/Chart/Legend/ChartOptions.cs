/*
 * Mutable state for a point: whether it is visible, whether it is highlighted, and its anchor
 * coordinates. The class inherits TraverseState and is exposed through the filtered-point and
 * hit-item interfaces.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartOptions : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.TraverseState, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IFilteredPointView, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IHitItem
    {
        private bool isVisible;

        private bool isHighlighted;

        private IPointCoordinates anchor;

        public bool IsVisible
        {
            get
            {
                return isVisible;
            }

            set
            {
                isVisible = value;
            }
        }

        public bool IsHighlighted
        {
            get
            {
                return isHighlighted;
            }

            set
            {
                isHighlighted = value;
            }
        }

        /// <summary>
        /// Anchor accepts any value, including null, without checks.
        /// </summary>
        public IPointCoordinates Anchor
        {
            get
            {
                return anchor;
            }

            set
            {
                anchor = value;
            }
        }

        /// <summary>
        /// A new instance starts hidden, not highlighted and with no anchor, so Anchor reads null
        /// until something assigns it.
        /// </summary>
        public ChartOptions()
        {
            IsVisible = false;
            IsHighlighted = false;
            Anchor = null;
        }
    }
}
