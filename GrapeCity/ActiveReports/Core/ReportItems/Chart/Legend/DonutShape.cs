/*
 * Represents a ring segment defined by a center, an outer and inner radius, and a start angle plus
 * sweep in radians, with style, clipping and transform held by ShapeBase2. Draw hands the geometry
 * to the renderer's donut call. Hit testing defers to a geometry helper, using a point already
 * mapped into local space. The bounding box is the extent of sampled boundary points after they
 * are transformed.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DonutShape : ShapeBase2, IPieShape, IGraphicsShape, IHitTestable3
    {
        // fields
        private double centerX;
        private double centerY;
        private double radius;
        private double innerRadius;
        private double startAngle;
        private double sweepAngle;

        // constructors
        public DonutShape(double centerX, double centerY, double radius, double innerRadius, double startAngle, double sweepAngle, IStyle2 style, IShapeRegion clipping = null, ITransformMatrix transform = null) : base(style, clipping, transform)
        {
            this.centerX = centerX;
            this.centerY = centerY;
            this.radius = radius;
            this.innerRadius = innerRadius;
            this.startAngle = startAngle;
            this.sweepAngle = sweepAngle;
        }

        // methods
        public double _getCenterX()
        {
            return centerX;
        }

        public double _getCenterY()
        {
            return centerY;
        }

        public IPoint2 _getCenter()
        {
            return GeometryFactory.buildPoint(centerX, centerY);
        }

        public double _getRadius()
        {
            return radius;
        }

        public double _getInnerRadius()
        {
            return innerRadius;
        }

        public double _getStartAngle()
        {
            return startAngle;
        }

        public double _getSweepAngle()
        {
            return sweepAngle;
        }

        public override void Draw(IChartRenderer renderer)
        {
            // Style is applied and cleared inside one beginTransform/restoreTransform pair, the
            // same order every shape here uses, so keep the calls balanced.
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer, _getStyle());
            renderer.drawDonut(centerX, centerY, radius, innerRadius, startAngle, sweepAngle, _getClipping(), _getTransform());
            StyleBuilder._clearStyle(renderer);
            renderer.restoreTransform();
        }

        protected override bool ContainsPoint(IPoint2 point)
        {
            return GeometryUtil._donutContains(centerX, centerY, radius, innerRadius, startAngle, sweepAngle, point);
        }

        public override IRectangle _getBoundingBox()
        {
            List<IPoint2> points = new List<IPoint2>();
            // Each angle is mirrored as 2π minus its normalized value. Combined with y = centerY -
            // r·sin(a), this gives y = centerY + r·sin(original), so angles grow clockwise in
            // y-down space. Mirroring also reverses direction, so the arc runs from endAngle to
            // beginAngle.
            double endAngle = 2.0 * MathHelper.PI - GeometryHelper3._normalizeRadian(startAngle + sweepAngle);
            double beginAngle = 2.0 * MathHelper.PI - GeometryHelper3._normalizeRadian(startAngle);
            // These are the sector's four corners: the outer and inner radius at both ends.
            // Example: center (0,0), radius 10, inner 5, start π/2 and sweep π/2 give outer ends
            // (0,10) and (-10,0) and inner ends (0,5) and (-5,0).
            ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(centerX + radius * MathHelper.cos(endAngle), centerY - radius * MathHelper.sin(endAngle)) });
            ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(centerX + radius * MathHelper.cos(beginAngle), centerY - radius * MathHelper.sin(beginAngle)) });
            ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(centerX + innerRadius * MathHelper.cos(beginAngle), centerY - innerRadius * MathHelper.sin(beginAngle)) });
            ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(centerX + innerRadius * MathHelper.cos(endAngle), centerY - innerRadius * MathHelper.sin(endAngle)) });
            // An arc can bulge past its corners at the axis extremes. Each one inside the mirrored
            // span adds the outer-radius point there, since the inner arc never reaches farther
            // out. In the example, π and 3π/2 sit on the span's edges and would only repeat
            // corners.
            foreach (double angle in new List<double> { 0E+00, MathHelper.PI / 2.0, MathHelper.PI, MathHelper.PI * 3 / 2.0 })
            {
                if (GeometryHelper3._isAngleInRange(angle, endAngle, beginAngle))
                {
                    ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(centerX + radius * MathHelper.cos(angle), centerY - radius * MathHelper.sin(angle)) });
                }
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
