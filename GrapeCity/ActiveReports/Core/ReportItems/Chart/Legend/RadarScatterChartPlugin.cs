/*
 * A radial element whose tracker follows the scroll: CreateTracker moves two clones of the stored
 * sector by the horizontal and vertical scroll. It draws an Area tracker as a DonutShape2, and a
 * Line tracker as a radial segment from the inner to the outer radius at the angle given by the
 * inherited offset; other tracker types yield null.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents a radial element whose tracker is drawn as a radial line or a band.
    /// </summary>
    internal class RadarScatterChartPlugin : RadarLineScatterChartPlugin
    {
        public RadarScatterChartPlugin(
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
            var sector = renderShape.clone() as AnnularSector;

            var scrollX = GetScrollX();
            var scrollY = GetScrollY();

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
                // Here the offset serves as an angle, so the segment crosses the ring along a
                // single bearing.
                var point = _polarToCartesian(boundary.center, boundary.innerRadius, offset);
                var pointEnd = _polarToCartesian(boundary.center, boundary.radius, offset);

                return new PolylineShape2(tracker, point, pointEnd, boundary);
            }

            return null;
        }

        /// <summary>
        /// Adding a quarter turn makes angle 0 point along +x, and larger angles turn toward +y;
        /// with center (100, 100) and radius 50, angle 0 gives (150, 100) and a quarter turn gives
        /// (100, 150).
        /// </summary>
        private IPoint2 _polarToCartesian(IPoint2 center, double radius, double angle)
        {
            double rotated = angle + MathHelper.PI / 2;
            double x = center.x + MathHelper.sin(rotated) * radius;
            double y = center.y - MathHelper.cos(rotated) * radius;
            return GeometryFactory.buildPoint(x, y);
        }
    }
}
