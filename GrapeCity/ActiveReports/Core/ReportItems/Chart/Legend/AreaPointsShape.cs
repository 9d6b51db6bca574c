/*
 * Builds, draws and hit-tests a filled area between an upper and a lower run of points, such as
 * the band of an area chart series. Each run is turned lazily into segmented path data by the
 * shape builder and then flattened into X and Y lists. The drawing, polygon-export and containment
 * methods each join the upper run with the reversed lower run into one closed outline. Drawing
 * fills that outline first and then strokes borders. The borders are either one outline or up to
 * four separate sides, each styled from the context's quadrangle style.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// The type arguments pin the series kind and the point type held in both runs, so the shape
    /// builder can be called with the same point type for the upper and the lower run.
    /// </summary>
    internal class AreaPointsShape<TSeries, TPoint> : AreaShapeBase, IHitTestable3
        where TSeries : AreaSeries
        where TPoint : IPointCoordinates
    {
        /// <summary>
        /// Series that owns this area; it is handed back unchanged by _getSeriesArea.
        /// </summary>
        protected readonly TSeries SeriesArea;
        /// <summary>
        /// Points of the upper edge in drawing order; they are fed to the shape builder and to
        /// _traverseUpperPoint.
        /// </summary>
        protected readonly List<TPoint> UpperPoints;
        protected readonly List<TPoint> LowerPoints;
        /// <summary>
        /// Optional boundary lines passed to the shape builder with either run; when both are null,
        /// HasBorders can suppress borders.
        /// </summary>
        protected readonly IPoint2 UpperLine;
        protected readonly IPoint2 LowerLine;
        protected readonly AreaShapeBuilderBase ShapeBuilder;
        /// <summary>
        /// Lazily built caches filled on the first Get call; the Set methods replace them, and
        /// setting null makes the next Get rebuild.
        /// </summary>
        private ISegmentedPathData upperSegmentedLine;
        private ISegmentedPathData lowerSegmentedLine;

        public AreaSeries _getSeriesArea()
        {
            return this.SeriesArea;
        }

        /// <summary>
        /// Fills the joined polygon with border stroking turned off, then draws borders from the
        /// same coordinate lists. All of this happens inside one begin/restore transform pair, so
        /// the style applied here does not leak to later drawing.
        /// </summary>
        public void _drawPiece(IChartRenderer renderer, IRenderContext context)
        {
            ISegmentedPathData upperLine = this.GetUpperSegmentedLine();
            ISegmentedPathData lowerLine = this.GetLowerSegmentedLine();
            List<double> upperXs = upperLine == null ? new List<double>() : this.FlattenSegments(upperLine._getSegmentXs());
            List<double> upperYs = upperLine == null ? new List<double>() : this.FlattenSegments(upperLine._getSegmentYs());
            List<double> lowerXs = lowerLine == null ? new List<double>() : this.FlattenSegments(lowerLine._getSegmentXs());
            List<double> lowerYs = lowerLine == null ? new List<double>() : this.FlattenSegments(lowerLine._getSegmentYs());
            int upperCount = (int)MathHelper.hux(upperXs.Count, upperYs.Count);
            int lowerCount = (int)MathHelper.hux(lowerXs.Count, lowerYs.Count);
            // Nothing is drawn when the upper run has fewer than two usable points and the lower
            // run has none. For example, one upper point and no lower points returns early, but
            // one upper point and one lower point goes on.
            if (upperCount < 2 && lowerCount < 1)
                return;
            List<double> polygonXs;
            List<double> polygonYs;
            if (upperCount > 0 && lowerCount > 0)
            {
                // When both runs end on the same point, the lower run is sliced to Count - 1
                // before being reversed, so the shared corner is not added twice. With upper
                // (0,10),(5,12),(10,8) and lower (0,0),(5,0),(10,8), the outline is
                // (0,10),(5,12),(10,8),(5,0),(0,0).
                if (ArrayExtensions.Get<double>(upperXs, upperXs.Count - 1) == ArrayExtensions.Get<double>(lowerXs, lowerXs.Count - 1) && ArrayExtensions.Get<double>(upperYs, upperYs.Count - 1) == ArrayExtensions.Get<double>(lowerYs, lowerYs.Count - 1))
                {
                    polygonXs = ArrayExtensions.concat<double>(upperXs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerXs, 0, lowerXs.Count - 1)));
                    polygonYs = ArrayExtensions.concat<double>(upperYs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerYs, 0, lowerYs.Count - 1)));
                }
                else
                {
                    // Ends differ, so the whole lower run is reversed and appended. With the lower
                    // run ending at (10,0) instead, the outline has six points and closes from
                    // (0,0) back to (0,10).
                    polygonXs = ArrayExtensions.concat<double>(upperXs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerXs)));
                    polygonYs = ArrayExtensions.concat<double>(upperYs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerYs)));
                }
            }
            else if (upperCount > 0)
            {
                polygonXs = ArrayExtensions.slice<double>(upperXs);
                polygonYs = ArrayExtensions.slice<double>(upperYs);
            }
            else
            {
                polygonXs = ArrayExtensions.slice<double>(lowerXs);
                polygonYs = ArrayExtensions.slice<double>(lowerYs);
            }
            QuadrangleStyleOption areaStyle = context._quadrangleStyle;
            // The area style is applied after beginTransform, so restoreTransform at the end
            // undoes it.
            renderer.beginTransform();
            ChartStyleConverter._applyStyleOption(renderer, areaStyle);
            // The stroke width is saved and zeroed only for the fill. It is restored before
            // DrawBorders, whose outline branches read renderer.strokeWidth to decide whether to
            // stroke.
            double? strokeWidth = renderer.strokeWidth;
            renderer.strokeWidth = new double?(0.0d);
            renderer.drawPolygon(polygonXs, polygonYs, null, null);
            renderer.strokeWidth = strokeWidth;
            this.DrawBorders(renderer, context, polygonXs, polygonYs, upperXs, upperYs, lowerXs, lowerYs, areaStyle);
            renderer.restoreTransform();
        }

        /// <summary>
        /// Calls the action once for each upper point with its index, and stops right after any
        /// call that leaves hitContext._cancel set. A null hitContext never cancels.
        /// </summary>
        public void _traverseUpperPoint<TContext>(PointAction<IPointCoordinates, TContext> action, TContext hitContext) where TContext : IHitItem
        {
            for (int index = 0; index < this.UpperPoints.Count; ++index)
            {
                action.Invoke((IPointCoordinates)this.UpperPoints[index], index, hitContext);
                if (hitContext != null && hitContext._cancel)
                    break;
            }
        }

        /// <summary>
        /// Returns the raw point count, not the number of flattened path coordinates.
        /// </summary>
        public double _getUpperPointsLength()
        {
            return (double)this.UpperPoints.Count;
        }

        public void _traverseLowerPoint<TContext>(PointAction<IPointCoordinates, TContext> action, TContext hitContext) where TContext : IHitItem
        {
            for (int index = 0; index < this.LowerPoints.Count; ++index)
            {
                action.Invoke((IPointCoordinates)this.LowerPoints[index], index, hitContext);
                if (hitContext != null && hitContext._cancel)
                    break;
            }
        }

        public double _getLowerPointsLength()
        {
            return (double)this.LowerPoints.Count;
        }

        /// <summary>
        /// Builds the same joined outline as _drawPiece, as a polygon of points. It returns null
        /// when the upper run has no usable point, and the upper run alone when the lower run is
        /// empty.
        /// </summary>
        public IPolygonShape _toPolygonShape()
        {
            ISegmentedPathData upperLine = this.GetUpperSegmentedLine();
            ISegmentedPathData lowerLine = this.GetLowerSegmentedLine();
            List<double> upperXs = upperLine == null ? new List<double>() : this.FlattenSegments(upperLine._getSegmentXs());
            List<double> upperYs = upperLine == null ? new List<double>() : this.FlattenSegments(upperLine._getSegmentYs());
            List<double> lowerXs = lowerLine == null ? new List<double>() : this.FlattenSegments(lowerLine._getSegmentXs());
            List<double> lowerYs = lowerLine == null ? new List<double>() : this.FlattenSegments(lowerLine._getSegmentYs());
            int upperCount = (int)MathHelper.hux(upperXs.Count, upperYs.Count);
            if (upperCount < 1)
                return null;
            int lowerCount = (int)MathHelper.hux(lowerXs.Count, lowerYs.Count);
            if (lowerCount < 1)
                return new PolygonShape3(this.BuildPoints(upperXs, upperYs));
            List<double> polygonXs;
            List<double> polygonYs;
            // Uses the usable counts as end indexes, so the shared-end check and the slice look at
            // the last paired coordinate of each run.
            if (ArrayExtensions.Get<double>(upperXs, upperCount - 1) == ArrayExtensions.Get<double>(lowerXs, lowerCount - 1) && ArrayExtensions.Get<double>(upperYs, upperCount - 1) == ArrayExtensions.Get<double>(lowerYs, lowerCount - 1))
            {
                polygonXs = ArrayExtensions.concat<double>(upperXs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerXs, 0, lowerCount - 1)));
                polygonYs = ArrayExtensions.concat<double>(upperYs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerYs, 0, lowerCount - 1)));
            }
            else
            {
                polygonXs = ArrayExtensions.concat<double>(upperXs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerXs)));
                polygonYs = ArrayExtensions.concat<double>(upperYs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerYs)));
            }
            return new PolygonShape3(this.BuildPoints(polygonXs, polygonYs));
        }

        /// <summary>
        /// Builds the upper path once through the shape builder, passing both boundary lines, and
        /// reuses it on later calls. If the builder returns null, the build is attempted again on
        /// the next call.
        /// </summary>
        protected ISegmentedPathData GetUpperSegmentedLine()
        {
            if (this.upperSegmentedLine == null)
                this.upperSegmentedLine = this.ShapeBuilder._buildAreaShapeSegmentedLine<TPoint>(this, this.UpperPoints, this.UpperLine, this.LowerLine);
            return this.upperSegmentedLine;
        }

        protected void SetUpperSegmentedLine(ISegmentedPathData line)
        {
            this.upperSegmentedLine = line;
        }

        /// <summary>
        /// Same lazy caching as the upper path, built from the lower points with the same two
        /// boundary lines.
        /// </summary>
        protected ISegmentedPathData GetLowerSegmentedLine()
        {
            if (this.lowerSegmentedLine == null)
                this.lowerSegmentedLine = this.ShapeBuilder._buildAreaShapeSegmentedLine<TPoint>(this, this.LowerPoints, this.UpperLine, this.LowerLine);
            return this.lowerSegmentedLine;
        }

        protected void SetLowerSegmentedLine(ISegmentedPathData line)
        {
            this.lowerSegmentedLine = line;
        }

        /// <summary>
        /// Borders are skipped when neither boundary line is set and either the upper run has
        /// exactly one point or the context reports _isLowerSame; every other case draws borders.
        /// </summary>
        private bool HasBorders(IRenderContext context)
        {
            if (this.UpperPoints.Count == 1 && this.UpperLine == null && this.LowerLine == null || context._isLowerSame && this.UpperLine == null && this.LowerLine == null)
                return false;
            return true;
        }

        /// <summary>
        /// Without an area style, it outlines the whole polygon with the renderer's current stroke.
        /// With a style, it draws one outline when all four side styles stroke alike, and otherwise
        /// draws up to four separate sides.
        /// </summary>
        private void DrawBorders(IChartRenderer renderer, IRenderContext context, List<double> polygonXs, List<double> polygonYs, List<double> upperXs, List<double> upperYs, List<double> lowerXs, List<double> lowerYs, QuadrangleStyleOption areaStyle)
        {
            if (!this.HasBorders(context))
                return;
            if (areaStyle == null)
            {
                double? outlineWidth = renderer.strokeWidth;
                // An explicit width of zero skips the outline, while a null width still draws.
                if (outlineWidth.GetValueOrDefault() == 0.0d && outlineWidth.HasValue)
                    return;
                IColor outlineFill = renderer.fill;
                // Fill is set to none so only the stroke is drawn over the already filled area,
                // then the previous fill is put back.
                renderer.fill = ChartColor._none();
                renderer.drawPolygon(polygonXs, polygonYs, null, null);
                renderer.fill = outlineFill;
                return;
            }
            // Each side uses a clone of the renderer's style with that side's border option
            // applied, or the renderer itself when the side has no option. Sides without an option
            // therefore compare equal to the renderer's own stroke.
            IStyle2 leftStyle;
            if (areaStyle.leftBorder != null)
            {
                leftStyle = StyleCloner._styleCloneMaker._cloneOf(renderer);
                ChartStyleConverter._applyLineStyleFromStyleOption(leftStyle, areaStyle.leftBorder);
            }
            else
                leftStyle = renderer;
            IStyle2 topStyle;
            if (areaStyle.topBorder != null)
            {
                topStyle = StyleCloner._styleCloneMaker._cloneOf(renderer);
                ChartStyleConverter._applyLineStyleFromStyleOption(topStyle, areaStyle.topBorder);
            }
            else
                topStyle = renderer;
            IStyle2 rightStyle;
            if (areaStyle.rightBorder != null)
            {
                rightStyle = StyleCloner._styleCloneMaker._cloneOf(renderer);
                ChartStyleConverter._applyLineStyleFromStyleOption(rightStyle, areaStyle.rightBorder);
            }
            else
                rightStyle = renderer;
            IStyle2 bottomStyle;
            if (areaStyle.bottomBorder != null)
            {
                bottomStyle = StyleCloner._styleCloneMaker._cloneOf(renderer);
                ChartStyleConverter._applyLineStyleFromStyleOption(bottomStyle, areaStyle.bottomBorder);
            }
            else
                bottomStyle = renderer;
            // If top matches right, bottom and left under the stroke comparer, the closed polygon
            // is stroked once with the top style, so corners join instead of being drawn as four
            // separate lines.
            if (StrokeStyleComparer._strokeStyleEqualityComparer._equalsWith(topStyle, rightStyle) && StrokeStyleComparer._strokeStyleEqualityComparer._equalsWith(topStyle, bottomStyle) && StrokeStyleComparer._strokeStyleEqualityComparer._equalsWith(topStyle, leftStyle))
            {
                renderer.beginTransform();
                StyleBuilder._copyAllStyle(renderer, topStyle);
                double? borderWidth = renderer.strokeWidth;
                // As in the unstyled branch, a width of exactly zero suppresses the stroke and a
                // null width does not.
                if (!(borderWidth.GetValueOrDefault() == 0.0d && borderWidth.HasValue))
                {
                    IColor borderFill = renderer.fill;
                    renderer.fill = ChartColor._none();
                    renderer.drawPolygon(polygonXs, polygonYs, null, null);
                    renderer.fill = borderFill;
                }
                renderer.restoreTransform();
                return;
            }
            // From here each side is drawn only when its stroke width has a value greater than
            // zero; a null or zero width skips that side. The top side strokes the full upper run
            // as an open line.
            double? width = topStyle.strokeWidth;
            if (width.HasValue)
            {
                width = topStyle.strokeWidth;
                if (width.GetValueOrDefault() > 0.0d & width.HasValue)
                {
                    renderer.beginTransform();
                    StyleBuilder._copyAllStyle(renderer, topStyle);
                    renderer.drawLines(upperXs, upperYs, null, null);
                    renderer.restoreTransform();
                }
            }
            // The bottom side strokes the full lower run, in its own left-to-right order rather
            // than the reversed order used in the polygon.
            width = bottomStyle.strokeWidth;
            if (width.HasValue)
            {
                width = bottomStyle.strokeWidth;
                if (width.GetValueOrDefault() > 0.0d & width.HasValue)
                {
                    renderer.beginTransform();
                    StyleBuilder._copyAllStyle(renderer, bottomStyle);
                    renderer.drawLines(lowerXs, lowerYs, null, null);
                    renderer.restoreTransform();
                }
            }
            // The left side is a two-point line from the first lower point up to the first upper
            // point. It is drawn only when both runs have at least one coordinate on each axis.
            width = leftStyle.strokeWidth;
            if (width.HasValue)
            {
                width = leftStyle.strokeWidth;
                if (width.GetValueOrDefault() > 0.0d & width.HasValue)
                {
                    renderer.beginTransform();
                    StyleBuilder._copyAllStyle(renderer, leftStyle);
                    List<double> leftXs;
                    if (lowerXs.Count <= 0 || upperXs.Count <= 0)
                    {
                        leftXs = new List<double>();
                    }
                    else
                    {
                        leftXs = new List<double>();
                        leftXs.Add(ArrayExtensions.Get<double>(lowerXs, 0));
                        leftXs.Add(ArrayExtensions.Get<double>(upperXs, 0));
                    }
                    List<double> leftYs;
                    if (lowerYs.Count <= 0 || upperYs.Count <= 0)
                    {
                        leftYs = new List<double>();
                    }
                    else
                    {
                        leftYs = new List<double>();
                        leftYs.Add(ArrayExtensions.Get<double>(lowerYs, 0));
                        leftYs.Add(ArrayExtensions.Get<double>(upperYs, 0));
                    }
                    if (leftXs.Count > 0 && leftYs.Count > 0)
                        renderer.drawLines(leftXs, leftYs, null, null);
                    renderer.restoreTransform();
                }
            }
            // The right side joins the last lower point to the last upper point, under the same
            // both-runs-present check as the left side.
            width = rightStyle.strokeWidth;
            if (width.HasValue)
            {
                width = rightStyle.strokeWidth;
                if (width.GetValueOrDefault() > 0.0d & width.HasValue)
                {
                    renderer.beginTransform();
                    StyleBuilder._copyAllStyle(renderer, rightStyle);
                    List<double> rightXs;
                    if (lowerXs.Count <= 0 || upperXs.Count <= 0)
                    {
                        rightXs = new List<double>();
                    }
                    else
                    {
                        rightXs = new List<double>();
                        rightXs.Add(ArrayExtensions.Get<double>(lowerXs, lowerXs.Count - 1));
                        rightXs.Add(ArrayExtensions.Get<double>(upperXs, upperXs.Count - 1));
                    }
                    List<double> rightYs;
                    if (lowerYs.Count <= 0 || upperYs.Count <= 0)
                    {
                        rightYs = new List<double>();
                    }
                    else
                    {
                        rightYs = new List<double>();
                        rightYs.Add(ArrayExtensions.Get<double>(lowerYs, lowerYs.Count - 1));
                        rightYs.Add(ArrayExtensions.Get<double>(upperYs, upperYs.Count - 1));
                    }
                    if (rightXs.Count > 0 && rightYs.Count > 0)
                        renderer.drawLines(rightXs, rightYs, null, null);
                    renderer.restoreTransform();
                }
            }
        }

        /// <summary>
        /// Pairs X and Y values by index up to the count MathHelper.hux gives for the two list
        /// lengths, building one point per pair.
        /// </summary>
        private List<IPoint2> BuildPoints(List<double> xs, List<double> ys)
        {
            List<IPoint2> points = new List<IPoint2>();
            double count = MathHelper.hux(xs.Count, ys.Count);
            for (int index = 0; index < count; ++index)
                ArrayExtensions.Append<IPoint2>(points, new IPoint2[] { GeometryFactory.buildPoint(ArrayExtensions.Get<double>(xs, index), ArrayExtensions.Get<double>(ys, index)) });
            return points;
        }

        /// <summary>
        /// Joins path segments into one list, keeping the first segment whole and dropping the
        /// first value of every later segment, since each segment is taken to start where the
        /// previous one ends. For example, [[0,1,2],[2,3]] becomes [0,1,2,3].
        /// </summary>
        private List<double> FlattenSegments(List<List<double>> segments)
        {
            List<double> list = new List<double>();
            for (double index = 0.0d; index < (double)segments.Count; ++index)
            {
                if (index == 0.0d)
                    ArrayExtensions.Append<double>(list, ArrayExtensions.toArray<double>(ArrayExtensions.Get<List<double>>(segments, index)));
                else
                    ArrayExtensions.Append<double>(list, ArrayExtensions.toArray<double>(ArrayExtensions.slice<double>(ArrayExtensions.Get<List<double>>(segments, index), 1)));
            }
            return list;
        }

        /// <summary>
        /// Hit-tests a point against the same joined outline used for drawing. When the lower run
        /// has no coordinates, the upper run alone is tested.
        /// </summary>
        public bool _contains(double x, double y)
        {
            IPoint2 point = GeometryFactory.buildPoint(x, y);
            ISegmentedPathData upperLine = this.GetUpperSegmentedLine();
            ISegmentedPathData lowerLine = this.GetLowerSegmentedLine();
            List<double> upperXs = upperLine == null ? new List<double>() : this.FlattenSegments(upperLine._getSegmentXs());
            List<double> upperYs = upperLine == null ? new List<double>() : this.FlattenSegments(upperLine._getSegmentYs());
            List<double> lowerXs = lowerLine == null ? new List<double>() : this.FlattenSegments(lowerLine._getSegmentXs());
            List<double> lowerYs = lowerLine == null ? new List<double>() : this.FlattenSegments(lowerLine._getSegmentYs());
            List<double> polygonXs = new List<double>();
            List<double> polygonYs = new List<double>();
            if (lowerXs.Count > 0 && lowerYs.Count > 0)
            {
                if (ArrayExtensions.Get<double>(upperXs, upperXs.Count - 1) == ArrayExtensions.Get<double>(lowerXs, lowerXs.Count - 1) && ArrayExtensions.Get<double>(upperYs, upperYs.Count - 1) == ArrayExtensions.Get<double>(lowerYs, lowerYs.Count - 1))
                {
                    polygonXs = ArrayExtensions.concat<double>(upperXs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerXs, 0, lowerXs.Count - 1)));
                    polygonYs = ArrayExtensions.concat<double>(upperYs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerYs, 0, lowerYs.Count - 1)));
                }
                else
                {
                    polygonXs = ArrayExtensions.concat<double>(upperXs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerXs)));
                    polygonYs = ArrayExtensions.concat<double>(upperYs, ArrayExtensions.reverse<double>(ArrayExtensions.slice<double>(lowerYs)));
                }
            }
            else
            {
                polygonXs = ArrayExtensions.slice<double>(upperXs);
                polygonYs = ArrayExtensions.slice<double>(upperYs);
            }
            return ChartGeometryHelper.IsPointInPolygonXY(point, polygonXs, polygonYs);
        }
    }
}
