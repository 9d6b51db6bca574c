/*
 * Represents a straight segment between two endpoints, styled, clipped and transformed through
 * ShapeBase2. Drawing hands the endpoints to the renderer's line call. Hit testing compares a
 * point's distance from the line with a stroke-dependent padding from HitTestPaddingPolicy. When a
 * stroke width is set, the bounding box covers the stroked line as a rotated rectangle.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LineShape : ShapeBase2, ILineShape, IGraphicsShape, IHitTestable3
    {
        // fields
        private double x0;
        private double y0;
        private double x1;
        private double y1;

        #region constructor/destructor

        public LineShape(double x0, double y0, double x1, double y1, IStyle2 style, IShapeRegion clipping = null, ITransformMatrix transform = null)
        :   base(style, clipping, transform)
        {
            this.x0 = x0;
            this.y0 = y0;
            this.x1 = x1;
            this.y1 = y1;
        }

        #endregion
        // methods
        public double _getX0()
        {
            return x0;
        }

        public double _getY0()
        {
            return y0;
        }

        public double _getX1()
        {
            return x1;
        }

        public double _getY1()
        {
            return y1;
        }

        public override void Draw(IChartRenderer renderer)
        {
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer, _getStyle());
            renderer.drawLine(x0, y0, x1, y1, _getClipping(), _getTransform());
            StyleBuilder._clearStyle(renderer);
            renderer.restoreTransform();
        }

        protected override bool ContainsPoint(IPoint2 point)
        {
            // The comparison is strict, so a point exactly at the padding distance misses. For
            // missing or thin strokes the tolerance is 1 unit.
            return GeometryHelper3._pointToLine(x0, y0, x1, y1, point.x, point.y) < HitTestPaddingPolicy._defaultPolicy._getHitTestPadding(_getStyle().strokeWidth);
        }

        public override IRectangle _getBoundingBox()
        {
            List<IPoint2> points = new List<IPoint2>();
            double? strokeWidth = _getStyle().strokeWidth;
            // Without a stroke width only the endpoints are used, so a horizontal or vertical line
            // yields a box of zero height or width.
            if (!strokeWidth.HasValue)
            {
                ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(x0, y0) });
                ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(x1, y1) });
            }
            else
            {
                // Builds a vertical rectangle, stroke-width wide and line-length tall, centered on
                // the midpoint, then rotates it about the midpoint to lie along the line. Example:
                // (0,0) to (10,0) with width 2 gives midpoint (5,0) and a rectangle spanning x
                // 4..6 and y -5..5. The angle is π/2 - atan2(0,10) = π/2, which yields x 0..10 and
                // y -1..1.
                double midX = (x0 + x1) / 2.0;
                double midY = (y0 + y1) / 2.0;
                double width = (double)strokeWidth.Value;
                double length = MathHelper.sqrt((x1 - x0) * (x1 - x0) + (y1 - y0) * (y1 - y0));
                double left = midX - width / 2.0;
                double right = midX + width / 2.0;
                double top = midY - length / 2.0;
                double bottom = midY + length / 2.0;
                ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(left, top) });
                ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(right, top) });
                ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(right, bottom) });
                ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(left, bottom) });
                Matrix2D rotation = new Matrix2D(null);
                rotation.rotate(MathHelper.PI / 2.0 - MathHelper.atan2(y1 - y0, x1 - x0), GeometryFactory.buildPoint(midX, midY));
                points = TransformHelper._transformPoints(rotation, points);
            }
            ITransformMatrix transform = _getTransform();
            if (transform != null)
            {
                points = TransformHelper._transformPoints(transform, points);
            }
            return GeometryUtil._getBoundingBoxFromPoints(points);
        }
    }
}
