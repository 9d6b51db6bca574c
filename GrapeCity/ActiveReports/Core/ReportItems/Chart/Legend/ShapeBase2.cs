/*
 * Common base for these shapes: it holds the style, an optional clipping region and an optional
 * transform, none of which change after construction. It turns a hit test in outer coordinates
 * into a local-space check that each subclass implements through ContainsPoint.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class ShapeBase2 : IGraphicsShape, IHitTestable3
    {
        // fields
        public const int _hittestSpace = 5;
        private readonly IStyle2 style;
        private readonly IShapeRegion clipping;
        private readonly ITransformMatrix transform;

        // constructors
        public ShapeBase2(IStyle2 style, IShapeRegion clipping, ITransformMatrix transform)
        {
            this.style = style;
            this.clipping = clipping;
            this.transform = transform;
        }


        // methods
        public IStyle2 _getStyle()
        {
            return style;
        }

        public IShapeRegion _getClipping()
        {
            return clipping;
        }

        public ITransformMatrix _getTransform()
        {
            return transform;
        }

        protected abstract bool ContainsPoint(IPoint2 point);

        public bool _contains(double x, double y)
        {
            IPoint2 point = GeometryFactory.buildPoint(x, y);
            // The point is mapped back through the inverse transform so subclasses can test it
            // against their untransformed geometry. A matrix that cannot be inverted raises
            // ChartException2 instead of returning a result.
            if (transform != null)
            {
                ITransformMatrix inverse = transform.invert();
                if (inverse == null)
                {
                    throw new ChartException2(ErrorCode.NonInvertibleMatrix, Array.Empty<object>());
                }
                point = TransformHelper._transformPoint(inverse, point, null);
            }
            // Clipping is tested in the same local coordinates, after the inverse transform. A
            // point outside the clip misses whatever the shape.
            if (clipping != null && !clipping._contains(point.x, point.y))
            {
                return false;
            }
            return ContainsPoint(point);
        }
        public abstract IRectangle _getBoundingBox();
        public abstract void Draw(IChartRenderer renderer);
    }
}
