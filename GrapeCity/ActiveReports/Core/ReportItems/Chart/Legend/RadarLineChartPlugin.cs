/*
 * A radial element whose tracker follows the scroll: CreateTracker takes two clones of the stored
 * sector and moves both centers by the horizontal and vertical scroll. It then draws an Area
 * tracker as a DonutShape2 from the sector and the boundary, or a Line tracker as a DonutShape3
 * from the boundary's center, the inherited offset and the boundary's start and sweep angles.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents a radial element whose tracker is drawn as an arc or a band.
    /// </summary>
    internal class RadarLineChartPlugin : RadarLineScatterChartPlugin
    {
        public RadarLineChartPlugin(
            ChartValue value,
            IAxisView axis,
            List<IPointView2> points,
            AnnularSector shape,
            double position)
            : base(value, axis, points, shape, position)
        {
        }

        /// <inheritdoc />
        protected override ITrackerRenderable CreateTracker(ITracker tracker)
        {
            var boundary = renderShape.clone() as AnnularSector;
            var sector = boundary.clone() as AnnularSector;

            var scrollX = GetScrollX();
            var scrollY = GetScrollY();

            // Shifting the boundary unconditionally and the sector conditionally has the same
            // effect, since a zero scroll changes nothing.
            boundary.center.x -= scrollX;

            if (scrollX != 0)
            {
                sector.center.x -= scrollX;
            }

            if (scrollY != 0)
            {
                boundary.center.y -= scrollY;
                sector.center.y -= scrollY;
            }

            if (tracker.type == TrackerType.Area)
            {
                return new DonutShape2(tracker, sector, boundary);
            }

            if (tracker.type == TrackerType.Line)
            {
                return new DonutShape3(
                    tracker,
                    boundary.center.x,
                    boundary.center.y,
                    offset,
                    boundary.startAngle,
                    boundary.sweepAngle,
                    boundary);
            }

            // Any other tracker type yields null rather than a base-class tracker.
            return null;
        }
    }
}
