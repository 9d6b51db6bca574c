/*
 * A vertical tracker element whose hit testing and tracker drawing both allow for the horizontal
 * scroll. _contains adds the scroll to x before the base test, and CreateTracker shifts a copy of
 * the shape left by the scroll. It then draws either a top-to-bottom line at the inherited offset
 * or an area over the whole shape, leaving other tracker types to the base class.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents an element whose tracker is drawn as a vertical line or area.
    /// </summary>
    internal class TickItem : ConcreteElement
    {
        /// <summary>
        /// TickItem constructor.
        /// </summary>
        /// <param name="value">The value.</param>
        /// <param name="axis">The axis view.</param>
        /// <param name="points">The point views.</param>
        /// <param name="shape">The render shape.</param>
        /// <param name="position">The tracker position.</param>
        public TickItem(
            ChartValue value,
            IAxisView axis,
            List<IPointView2> points,
            RotatedRectangle shape,
            double position)
            : base(value, axis, points, shape, position)
        {
        }

        /// <inheritdoc />
        public override Orientation _orientation => Orientation.Vertical;

        /// <inheritdoc />
        public override bool _contains(double x, double y)
        {
            // Adding the scroll maps a screen point back onto the stored shape; with a scroll of
            // 30 a point at x 100 is tested at x 130.
            double offset = GetScrollX();

            if (offset != 0)
            {
                x += offset;
            }

            return base._contains(x, y);
        }

        /// <inheritdoc />
        protected override ITrackerRenderable CreateTracker(ITracker tracker)
        {
            double position, scrollX;
            IPoint2 targetPoint, basePoint;

            // Cloning keeps the stored shape unshifted between calls, so the scroll is never
            // applied twice.
            var currentRectangle = renderShape.clone() as RotatedRectangle;

            scrollX = GetScrollX();
            currentRectangle.leftTop.x -= scrollX;
            position = offset;

            if (scrollX != 0)
            {
                position -= scrollX;
            }

            var boundary = GeometryFactory.buildRectangle(
                currentRectangle.leftTop.x,
                currentRectangle.leftTop.y,
                currentRectangle.size.width,
                currentRectangle.size.height);

            switch (tracker.type)
            {
                case TrackerType.Line:
                    // The line runs the full height at the scrolled offset; with top 5, bottom 85,
                    // offset 200 and a scroll of 30 it goes from (170, 5) to (170, 85).
                    targetPoint = GeometryFactory.buildPoint(position, boundary.top);
                    basePoint = GeometryFactory.buildPoint(position, boundary.bottom);
                    return new LineShape2(tracker, targetPoint, basePoint, boundary);
                case TrackerType.Area:
                {
                    var barSize = GeometryFactory.buildSize(boundary.width, boundary.height);
                    var locationPoint = GeometryFactory.buildPoint(boundary.left, boundary.top);
                    return new RectangleShape2(tracker, locationPoint, barSize, boundary);
                }
            }

            return base.CreateTracker(tracker);
        }
    }
}
