/*
 * A horizontal tracker element whose hit testing and tracker drawing both allow for the vertical
 * scroll. _contains shifts the test point into the unscrolled space of the stored shape, while
 * CreateTracker moves a copy of the shape into scrolled space and draws either a full-width line
 * at the inherited offset or an area over the shape, leaving other tracker types to the base
 * class.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents an element whose tracker is drawn as a horizontal line or area.
    /// </summary>
    internal class InvertedScatterChartPlugin : ConcreteElement
    {
        /// <summary>
        /// InvertedScatterChartPlugin constructor.
        /// </summary>
        /// <param name="value">The value.</param>
        /// <param name="axis">The axis view.</param>
        /// <param name="points">The point views.</param>
        /// <param name="shape">The render shape.</param>
        /// <param name="position">The tracker position.</param>
        public InvertedScatterChartPlugin(
            ChartValue value,
            IAxisView axis,
            List<IPointView2> points,
            RotatedRectangle shape,
            double position)
            : base(value, axis, points, shape, position)
        {
        }

        /// <inheritdoc />
        public override Orientation _orientation => Orientation.Horizontal;

        /// <inheritdoc />
        public override bool _contains(double x, double y)
        {
            // Adding the scroll maps a screen point back onto the stored shape; with a scroll of
            // 20 a point at y 50 is tested at y 70.
            double offset = GetScrollY();

            if (offset != 0)
            {
                y += offset;
            }

            return base._contains(x, y);
        }

        /// <inheritdoc />
        protected override ITrackerRenderable CreateTracker(ITracker tracker)
        {
            double position, scrollY;
            IPoint2 targetPoint, basePoint;

            // Working on a clone keeps the stored shape unshifted, so repeated calls do not pile
            // up the scroll.
            var currentRectangle = renderShape.clone() as RotatedRectangle;

            scrollY = GetScrollY();
            currentRectangle.leftTop.y -= scrollY;
            position = offset;

            if (scrollY != 0)
            {
                position -= scrollY;
            }

            // Only the corner and size of the shape are carried into the boundary.
            var boundary = GeometryFactory.buildRectangle(
                currentRectangle.leftTop.x,
                currentRectangle.leftTop.y,
                currentRectangle.size.width,
                currentRectangle.size.height);

            switch (tracker.type)
            {
                case TrackerType.Line:
                    // The line spans the boundary's width at the scrolled offset; with left 10,
                    // right 110, offset 60 and a scroll of 20 it runs from (10, 40) to (110, 40).
                    targetPoint = GeometryFactory.buildPoint(boundary.left, position);
                    basePoint = GeometryFactory.buildPoint(boundary.right, position);
                    return new LineShape2(tracker, targetPoint, basePoint, boundary);
                case TrackerType.Area:
                    {
                        var markerSize = GeometryFactory.buildSize(boundary.width, boundary.height);
                        var locationPoint = GeometryFactory.buildPoint(boundary.left, boundary.top);
                        return new RectangleShape2(tracker, locationPoint, markerSize, boundary);
                    }
            }

            return base.CreateTracker(tracker);
        }
    }
}
