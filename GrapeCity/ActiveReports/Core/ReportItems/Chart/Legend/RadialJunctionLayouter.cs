/*
 * Finds where a connector attaches to a label shape in a radial chart. The label's x/y offset
 * signs combine the radial direction, radialAngle, with its perpendicular, angle + π/2, into a
 * direction vector. That vector is flipped unless the shape is Right-positioned. A ray from the
 * box center along it is intersected with the box edges, and the hit is snapped to the nearest
 * corner or midpoint before being transformed. Zero offsets, or info that is not a
 * DataLabelPosition, give the box center.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RadialJunctionLayouter : JunctionLayouter
    {
        private readonly IJunctionShape shape;
        public RadialJunctionLayouter(IDataLabelPlacement placement, IJunctionShape shape)
        {
            this.shape = shape;
        }

        public IPoint2 _getJunction(ITransformMatrix transform, PointAttachmentInfo info)
        {
            double angle;
            double xPosition;
            double yPosition;
            if (!(info is DataLabelPosition))
            {
                angle = 0;
                xPosition = 0;
                yPosition = 0;
            }
            else
            {
                angle = ((DataLabelPosition)info).radialAngle;
                xPosition = ((DataLabelPosition)info).xposition;
                yPosition = ((DataLabelPosition)info).yposition;
            }
            IRectangle box = shape.GetBoundingBox();
            if (xPosition == 0 && yPosition == 0)
            {
                return TransformHelper._transformPoint(transform, box.center, null);
            }

            bool swapped2 = info is DataLabelPosition ? ((DataLabelPosition)info).swapped : false;
            // swapped exchanges which offset steers the perpendicular component (first) and which
            // steers the radial one (second).
            double first = swapped2 ? xPosition : yPosition;
            double second = swapped2 ? yPosition : xPosition;
            Vector2D vector = VectorFactory._buildVerticalVector();
            // With no perpendicular component, the direction is purely radial, reversed for a
            // negative second offset.
            if (first == 0)
            {
                vector = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle));
                if (second < 0)
                {
                    vector = vector._reverse();
                }
            }
            else
            {
                Vector2D vector1 = VectorFactory._buildVector(Math.Cos(angle + Math.PI / 2), Math.Sin(angle + Math.PI / 2));
                if (first < 0)
                    vector1 = vector1._reverse();
                if (second == 0)
                    vector = vector1;
                else
                {
                    Vector2D vector2 = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle));
                    if (second < 0)
                        vector2 = vector2._reverse();
                    // Both components add up to a diagonal. Example: angle 0, not swapped,
                    // yPosition 1, xPosition −1 gives first = 1 and second = −1. vector1 = (0, 1),
                    // vector2 = (−1, 0), and the sum is (−1, 1), which becomes (1, −1) unless the
                    // shape is Right-positioned.
                    vector = VectorFactory._buildVector(vector2.X + vector1.X, vector2.Y + vector1.Y);
                }
            }
            Vector2D vector3 = shape._position() == GCESPosition.Right ? vector : vector._reverse();
            // The squared diagonal serves as the ray length, so for boxes whose diagonal is above
            // one unit the far point lies outside the box and the segment to the center crosses an
            // edge.
            double boxSize = box.width * box.width + box.height * box.height;
            IPoint2 center = box.center;
            vector3 = vector3._scalar(boxSize);
            IPoint2 point = GeometryFactory.buildPoint(center.x + vector3.X, center.y + vector3.Y);
            IPoint2 point2 = null;
            var points = this.BuildOutlinePoints(box);
            // Only the first four outline points are used here, as consecutive corners forming the
            // four edges, with index 3 wrapping to 0; the first edge hit wins.
            for (var t = 0; t < 4; t++)
            {
                var nt = (t + 1) % 4;
                point2 = GeometryHelper2.getSegmentsIntersection(points[t], points[nt], point, center);
                if (point2 != null)
                {
                    break;
                }
            }

            // Snaps the intersection to the closest of all outline points, so the junction always
            // lands on a corner or an edge midpoint.
            var transformedArrowCenter = GeometryHelper2.nearestPoint(point2, points);
            return TransformHelper._transformPoint(transform, transformedArrowCenter, null);
        }

        /// <summary>
        /// The order matters: the four corners come first, clockwise from top-left, for the edge
        /// loop, followed by extra snap targets on the edge midpoints.
        /// </summary>
        private System.Collections.Generic.List<IPoint2> BuildOutlinePoints(IRectangle rect)
        {
            return new System.Collections.Generic.List<IPoint2>(){GeometryFactory.buildPoint(rect.left, rect.top),
            GeometryFactory.buildPoint(rect.right, rect.top),
            GeometryFactory.buildPoint(rect.right, rect.bottom),
            GeometryFactory.buildPoint(rect.left, rect.bottom),

            GeometryFactory.buildPoint(rect.left + rect.width / 2, rect.top),
            GeometryFactory.buildPoint(rect.left, rect.top + rect.height / 2),
            GeometryFactory.buildPoint(rect.right, rect.top + rect.height / 2),
            GeometryFactory.buildPoint(rect.left, rect.bottom),
            GeometryFactory.buildPoint(rect.left + rect.width / 2, rect.bottom)
            };
        }
    }
}
