/*
 * Represents an ellipse with separate horizontal and vertical radii about a center, with style,
 * clipping and transform held by ShapeBase2. Drawing passes the raw geometry and the transform to
 * the renderer's ellipse call. Hit testing checks a point already mapped into local space. The
 * bounding box is grown by half the stroke width before the transform is applied.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EllipseShape2 : ShapeBase2, IEllipseShape, IGraphicsShape, IHitTestable3
    {
        // fields
        private double centerX;
        private double centerY;
        private double radiusX;
        private double radiusY;

        #region constructor/destructor
        public EllipseShape2(double centerX, double centerY, double radiusX, double radiusY, IStyle2 style, IShapeRegion clipping = null, ITransformMatrix transform = null)
        :   base(style, clipping, transform)
        {
            this.centerX = centerX;
            this.centerY = centerY;
            this.radiusX = radiusX;
            this.radiusY = radiusY;
        }
        #endregion


        // methods
        public double _getCenterX()
        {
            return centerX;
        }

        public double _getCenterY()
        {
            return centerY;
        }

        public double _getRadiusX()
        {
            return radiusX;
        }

        public double _getRadiusY()
        {
            return radiusY;
        }


        public override void Draw(IChartRenderer renderer)
        {
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer, _getStyle());
            renderer.drawEllipse(centerX, centerY, radiusX, radiusY, _getClipping(), _getTransform());
            StyleBuilder._clearStyle(renderer);
            renderer.restoreTransform();
        }

        /// <summary>
        /// The point is already in local coordinates, because ShapeBase2._contains has undone the
        /// transform and applied clipping first.
        /// </summary>
        protected override bool ContainsPoint(IPoint2 point)
        {
            return GeometryHelper3._pointInEllipse(centerX, centerY, radiusX, radiusY, point.x, point.y);
        }

        public override IRectangle _getBoundingBox()
        {
            // A missing stroke width counts as 0, and half the width is added beyond each axis
            // extreme. Example: center (10,10), radii 5 and 3, stroke 2 gives (4,10), (10,6),
            // (16,10) and (10,14), a box spanning x 4 to 16 and y 6 to 14.
            double strokeWidth = HashHelper._toNonNullNumber(_getStyle().strokeWidth, 0E+00);
            List<IPoint2> points = new List<IPoint2>()
            {
                GeometryFactory.buildPoint(centerX - radiusX - strokeWidth / 2.0, centerY),
                GeometryFactory.buildPoint(centerX, centerY - radiusY - strokeWidth / 2.0),
                GeometryFactory.buildPoint(centerX + radiusX + strokeWidth / 2.0, centerY),
                GeometryFactory.buildPoint(centerX, centerY + radiusY + strokeWidth / 2.0)
            };
            ITransformMatrix transform = _getTransform();
            if (transform != null)
            {
                points = TransformHelper._transformPoints(transform, points);
            }
            return GeometryUtil._getBoundingBoxFromPoints(points);
        }
    }
}
