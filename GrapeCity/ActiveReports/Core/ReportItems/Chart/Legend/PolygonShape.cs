/*
 * Filled polygon given as parallel x and y coordinate lists. It draws through the renderer, tests
 * hits against the untransformed outline and reports a bounding box of its transformed vertices
 * using GeometryUtil.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PolygonShape : ShapeBase2, IPolylineShape, IGraphicsShape, IHitTestable3
    {
        private List<double> xs;
        private List<double> ys;

        /// <summary>
        /// The lists are kept by reference, not copied. A length mismatch throws ChartException2.
        /// </summary>
        public PolygonShape(List<double> a, List<double> b, IStyle2 c, IShapeRegion d = null, ITransformMatrix e = null) : base(c, d, e)
        {
            this.xs = a;
            if (!(a.Count == b.Count))
                throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.ArrayLengthNotEqual);
            this.ys = b;
        }

        /// <summary>
        /// Returns the stored list itself, so changes by the caller change the shape.
        /// </summary>
        public List<double> _getXs()
        {
            return this.xs;
        }

        public List<double> _getYs()
        {
            return this.ys;
        }

        public override void Draw(IChartRenderer a)
        {
            // Style is applied and then cleared inside the begin/restore transform pair, so the
            // next shape drawn with this renderer starts clean.
            a.beginTransform();
            StyleBuilder._applyStyle(a, this._getStyle());
            a.drawPolygon(this.xs, this.ys, this._getClipping(), this._getTransform());
            StyleBuilder._clearStyle(a);
            a.restoreTransform();
        }

        List<IPoint2> _getPoints()
        {
            var a = new List<IPoint2>();
            // Stops at the shorter list, because the shared lists can change length after the
            // constructor's check.
            for (int b = 0; b < Math.Min(this.xs.Count, this.ys.Count); b += 1)
            {
                a.Add(GeometryFactory.buildPoint(this.xs[b], this.ys[b]));
            }
            return a;
        }

        protected override bool ContainsPoint(IPoint2 a)
        {
            // The hit test uses the raw coordinates and ignores the transform.
            return GeometryHelper3._pointInPolygon(this.xs, this.ys, a.x, a.y);
        }

        /// <summary>
        /// Transformed vertices are boxed directly, with no allowance for stroke width.
        /// </summary>
        public override IRectangle _getBoundingBox()
        {
            var a1 = this._getPoints();
            var a2 = this._getTransform();
            if (a2 != null)
            {
                a1 = TransformHelper._transformPoints(a2, a1);
            }
            return GeometryUtil._getBoundingBoxFromPoints(a1);
        }
    }
}
