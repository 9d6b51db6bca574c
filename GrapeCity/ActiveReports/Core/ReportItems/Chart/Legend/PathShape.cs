/*
 * Wraps a path with its fill rule, line cap and line join, plus the style, clipping and transform
 * kept by ShapeBase2. Drawing passes all of these to the renderer's path call. Hit testing accepts
 * a point inside the filled area or near the stroke. The bounding box comes from the shared
 * path-bounds builder, which includes the transform when one is set.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathShape : ShapeBase2, IPathShape, IGraphicsShape, IHitTestable3
    {
        // fields
        private IPath path;
        private PathFillType fillType;
        private LineCap lineCap;
        private LineJoin lineJoin;

        // constructors

        public PathShape(IPath path, PathFillType fillType, LineCap lineCap, LineJoin lineJoin, IStyle2 style, IShapeRegion clipping = null, ITransformMatrix transform = null)
        :   base(style, clipping, transform)
        {
            this.fillType = fillType;
            this.path = path;
            this.lineCap = lineCap;
            this.lineJoin = lineJoin;
        }

        // methods
        public IPath _getPath()
        {
            return path;
        }

        public PathFillType _getFillType()
        {
            return fillType;
        }

        public LineCap _getLineCap()
        {
            return lineCap;
        }

        public LineJoin _getLineJoin()
        {
            return lineJoin;
        }

        public override void Draw(IChartRenderer renderer)
        {
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer, _getStyle());
            renderer.drawPath(path, fillType, lineCap, lineJoin, _getClipping(), _getTransform());
            StyleBuilder._clearStyle(renderer);
            renderer.restoreTransform();
        }

        protected override bool ContainsPoint(IPoint2 point)
        {
            // The interior is tested first. Only on a miss is the stroke checked, with a tolerance
            // from HitTestPaddingPolicy: 1 unit for strokes up to 10.8 wide, otherwise half the
            // width.
            if (!PathContainment._contain(path, point.x, point.y))
            {
                return PathContainment._containStroke(path, HitTestPaddingPolicy._defaultPolicy._getHitTestPadding(_getStyle().strokeWidth), point.x, point.y);
            }
            return true;
        }

        public override IRectangle _getBoundingBox()
        {
            ITransformMatrix transform = _getTransform();
            if (transform == null)
            {
                // With no transform the path's own bounds are returned. Otherwise the builder
                // receives the transform as a one-item list.
                return PathBoundsBuilder._defaultPathBoundRectangleBuilder._buildPathBoundRectangle(path);
            }
            return PathBoundsBuilder._defaultPathBoundRectangleBuilder._buildPathBoundRectangleByMatrix(path, new List<ITransformMatrix>()
            {
                transform
            });
        }

    }
}
