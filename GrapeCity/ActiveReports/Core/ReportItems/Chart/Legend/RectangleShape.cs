/*
 * Axis-aligned rectangle stored as left, top, width and height, with setters so layout code can
 * move or resize it after construction. It draws through the renderer, hit-tests against the
 * untransformed area and reports a bounding box widened by the stroke.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RectangleShape : ShapeBase2, IRectangleShape, IGraphicsShape, IHitTestable3, IRectangleSetter
    {
        private double left;
        private double top;
        private double width;
        private double height;

        public RectangleShape(double a, double b, double c, double d, IStyle2 e, IShapeRegion f = null, ITransformMatrix g = null) : base(e, f, g)
        {
            this.left = a;
            this.top = b;
            this.width = c;
            this.height = d;
        }

        public double _getLeft()
        {
            return this.left;
        }

        /// <summary>
        /// Right and bottom are derived values, so they follow any later change to the setters.
        /// </summary>
        public double _getRight()
        {
            return this.left + this.width;
        }

        public double _getTop()
        {
            return this.top;
        }

        public double _getBottom()
        {
            return this.top + this.height;
        }

        /// <summary>
        /// The center is the midpoint of the current extent. For left 10, top 20, width 100 and
        /// height 50 it is (60, 45).
        /// </summary>
        public IPoint2 _getCenter()
        {
            return GeometryFactory.buildPoint(this.left + this.width / 2.0d, this.top + this.height / 2.0d);
        }

        public double _getWidth()
        {
            return this.width;
        }

        public double _getHeight()
        {
            return this.height;
        }

        /// <summary>
        /// The setters only store the value. A negative width or height is not rejected.
        /// </summary>
        public void _setLeft(double a)
        {
            this.left = a;
        }

        public void _setTop(double a)
        {
            this.top = a;
        }

        public void _setWidth(double a)
        {
            this.width = a;
        }

        public void _setHeight(double a)
        {
            this.height = a;
        }

        public override void Draw(IChartRenderer a)
        {
            // The begin/restore transform pair brackets the style, so the style does not leak to
            // later shapes.
            a.beginTransform();
            StyleBuilder._applyStyle(a, this._getStyle());
            a.drawRect(this.left, this.top, this.width, this.height, this._getClipping(), this._getTransform());
            StyleBuilder._clearStyle(a);
            a.restoreTransform();
        }

        /// <summary>
        /// The hit area is the plain rectangle, without stroke or transform.
        /// </summary>
        protected override bool ContainsPoint(IPoint2 a)
        {
            return GeometryHelper3._pointInRectangle(this.left, this.top, this.width, this.height, a.x, a.y);
        }

        public override IRectangle _getBoundingBox()
        {
            var a = this._getTransform();
            // A missing stroke width counts as 0.
            var b = HashHelper._toNonNullNumber(this._getStyle().strokeWidth, 0.0d);
            // Half the stroke lies outside each edge. With left 10, top 20, width 100, height 50
            // and stroke 4 the box is (8, 18, 104, 54).
            var c = GeometryFactory.buildRectangle(this.left - b / 2.0d, this.top - b / 2.0d, this.width + b, this.height + b);
            if (a != null)
            {
                var d = c.left;
                var e = c.right;
                var f = c.top;
                var g = c.bottom;
                // Under a transform such as a rotation, all four corners are transformed and
                // re-boxed, because transforming only two corners would miss the true extent.
                return GeometryUtil._getBoundingBoxFromPoints(TransformHelper._transformPoints(a, new List<IPoint2>()
                {
                    GeometryFactory.buildPoint(d, f),GeometryFactory.buildPoint(e, f),GeometryFactory.buildPoint(e, g),GeometryFactory.buildPoint(d, g)
                }
                ));
            }
            return c;
        }
    }
}
