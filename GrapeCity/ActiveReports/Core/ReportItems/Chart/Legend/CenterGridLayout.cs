/*
 * Fits a sunburst of hierarchical data-point views into a rectangle by searching for a radius
 * whose measured bounds match the area, then nudging the center and committing the layout. _layout
 * derives an upper radius from one probe sector, and FindBestRadius narrows it by calling
 * MeasureBounds, which runs SunburstLayoutEngine.covert on the whole tree and unions the sector
 * boxes that CollectBounds gathers through GetSectorBounds. Every measurement rewrites the views'
 * geometry through covert, so the final covert call in _layout is what leaves the tree at the
 * chosen center and radius.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class CenterGridLayout : PlotViewLayout {
        /// <summary>
        /// Approximates the box of an annular sector by sampling the outer and inner arcs and
        /// folding every sample point into one rectangle; samples between the ends catch an arc
        /// that bulges past both endpoints. Each angle gives one point at radius and one at
        /// innerRadius: center (100,100), radius 50, innerRadius 20 and angle 0 give (150,100) and
        /// (120,100).
        /// </summary>
        private IRectangle GetSectorBounds(IPoint2 center, double radius, double startAngle, double sweepAngle, double innerRadius) {
            var points = new System.Collections.Generic.List<IPoint2>();
            // The end angle and each stored sample are rounded the same way with _toFixed, so both
            // share one precision.
            var endAngle = HashHelper._toFixed(startAngle + sweepAngle, EmbeddedArrays.GetDouble(35), EmbeddedArrays.GetInt(1) != 0);
            var angles = new System.Collections.Generic.List<double>();
            {
                var angle = startAngle;
                // Steps forward by PI divided by GetDouble(19) while below the end; a sweep of
                // zero or less adds no sample here.
                while (angle < endAngle) {
                    var stepItems = new double[EmbeddedArrays.GetInt(1)];
                    stepItems[EmbeddedArrays.GetInt(0)] = HashHelper._toFixed(angle, EmbeddedArrays.GetDouble(35), EmbeddedArrays.GetInt(1) != 0);
                    ArrayExtensions.Append<double>(angles, stepItems);
                    angle += MathHelper.PI / EmbeddedArrays.GetDouble(19);
                }
            }
            // The end angle is appended after the loop, so the far edge is covered even when the
            // last step stops short of it.
            var endItems = new double[EmbeddedArrays.GetInt(1)];
            endItems[EmbeddedArrays.GetInt(0)] = endAngle;
            ArrayExtensions.Append<double>(angles, endItems);
            using (var angleEnumerator = angles.GetEnumerator()) {
                while ((!angleEnumerator.MoveNext() ? 0 : 1) != 0) {
                    var currentAngle = angleEnumerator.Current;
                    var cosValue = MathHelper.cos(currentAngle);
                    var sinValue = MathHelper.sin(new System.Nullable<double>(currentAngle));
                    {
                        var outerPoint = center.clone();
                        outerPoint.x += radius * cosValue;
                        outerPoint.y += radius * sinValue;
                        var outerItems = new IPoint2[EmbeddedArrays.GetInt(1)];
                        outerItems[EmbeddedArrays.GetInt(0)] = outerPoint;
                        ArrayExtensions.Append<IPoint2>(points, outerItems);
                    }
                    {
                        var innerPoint = center.clone();
                        innerPoint.y += innerRadius * sinValue;
                        innerPoint.x += innerRadius * cosValue;
                        var innerItems = new IPoint2[EmbeddedArrays.GetInt(1)];
                        innerItems[EmbeddedArrays.GetInt(0)] = innerPoint;
                        ArrayExtensions.Append<IPoint2>(points, innerItems);
                    }
                }
            }
            // All four edges start from GetDouble(2); while an edge is NaN it takes the point's
            // coordinate directly, otherwise left and top are combined with huy and right and
            // bottom with huv.
            var left = EmbeddedArrays.GetDouble(2);
            var top = EmbeddedArrays.GetDouble(2);
            var right = EmbeddedArrays.GetDouble(2);
            var bottom = EmbeddedArrays.GetDouble(2);
            using (var pointEnumerator = points.GetEnumerator()) {
                while ((!pointEnumerator.MoveNext() ? 0 : 1) != 0) {
                    var point = pointEnumerator.Current;
                    left = (!NumberUtil.isNaN(left) ? 0 : 1) != 0 ? point.x : MathHelper.huy(point.x, left);
                    right = (!NumberUtil.isNaN(right) ? 0 : 1) != 0 ? point.x : MathHelper.huv(point.x, right);
                    top = (!NumberUtil.isNaN(top) ? 0 : 1) != 0 ? point.y : MathHelper.huy(point.y, top);
                    bottom = (!NumberUtil.isNaN(bottom) ? 0 : 1) != 0 ? point.y : MathHelper.huv(point.y, bottom);
                }
            }
            return GeometryFactory.buildRectangle(left, top, right - left, bottom - top);
        }
        /// <summary>
        /// Walks the tree depth-first, adding one box per visible child and descending only into
        /// visible children, so a hidden node keeps its whole subtree out of the measurement. It
        /// reads the geometry the latest covert call left on the views.
        /// </summary>
        private void CollectBounds(IHierarchicalPointView node, System.Collections.Generic.List<IRectangle> result) {
            if (node != null) {
                using (var childEnumerator = node._children.GetEnumerator()) {
                    while ((!childEnumerator.MoveNext() ? 0 : 1) != 0) {
                        var child = childEnumerator.Current;
                        var view = child as DataPointView;
                        if (view._isVisible()) {
                            var sectorBounds = GetSectorBounds(view._getCenter(), view._getRadius(), view._getStartAngle(), view._getSweepAngle(), view._getInnerRadius());
                            var boundsItems = new IRectangle[EmbeddedArrays.GetInt(1)];
                            boundsItems[EmbeddedArrays.GetInt(0)] = sectorBounds;
                            ArrayExtensions.Append<IRectangle>(result, boundsItems);
                            CollectBounds(child, result);
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Lays out the tree at the given center and radius, then unions every visible sector box;
        /// with no visible sector it returns a copy of area, so this method does not return null.
        /// </summary>
        private IRectangle MeasureBounds(IChartRenderer renderer, IRectangle area, IRenderContext context, IPoint2 center, double radius, IHierarchicalPointView root, double startAngle, double sweepAngle, double innerRadiusRatio, System.Nullable<double> offset) {
            var boundsList = new System.Collections.Generic.List<IRectangle>();
            var engine = new SunburstLayoutEngine();
            // covert mutates the views under root and CollectBounds reads that result, so this
            // call has to come first.
            engine.covert(root, center.x, center.y, startAngle, sweepAngle, innerRadiusRatio * radius, radius, offset, renderer);
            CollectBounds(root, boundsList);
            IRectangle merged = null;
            using (var boundsEnumerator = boundsList.GetEnumerator()) {
                while ((!boundsEnumerator.MoveNext() ? 0 : 1) != 0) {
                    var rect = boundsEnumerator.Current;
                    // The first box is cloned to seed the union; later boxes are merged pairwise
                    // through _unionOfRectangles.
                    if ((merged == null ? 0 : 1) == 0) {
                        merged = rect.clone();
                    }
                    else {
                        var pair = new IRectangle[EmbeddedArrays.GetInt(2)];
                        pair[EmbeddedArrays.GetInt(0)] = merged;
                        pair[EmbeddedArrays.GetInt(1)] = rect.clone();
                        merged = RectangleHelper._unionOfRectangles(pair);
                    }
                }
            }
            if ((merged == null ? 0 : 1) == 0) {
                return area.clone();
            }
            return merged;
        }
        /// <summary>
        /// Searches between minRadius and maxRadius, laying out and measuring the tree at each
        /// trial: a box taller or wider than area lowers the upper limit, one smaller in both
        /// directions raises the lower limit, and any other case, such as matching one dimension
        /// without exceeding the other, stops the search. Each move steps past the trial by
        /// GetDouble(42). Returns the last trial radius and its bounds; if minRadius exceeds
        /// maxRadius no trial runs and the list holds minRadius and null.
        /// </summary>
        private System.Collections.Generic.List<object> FindBestRadius(IChartRenderer renderer, IRectangle area, IRenderContext context, IPoint2 center, double minRadius, double maxRadius, IHierarchicalPointView root, double startAngle, double sweepAngle, double innerRadiusRatio, System.Nullable<double> offset) {
            var radius = minRadius;
            var bounds = null as IRectangle;
            var low = minRadius;
            var high = maxRadius;
            while (low <= high) {
                // The trial is low plus the span divided by GetDouble(24).
                radius = (high - low) / EmbeddedArrays.GetDouble(24) + low;
                bounds = MeasureBounds(renderer, area, context, center, radius, root, startAngle, sweepAngle, innerRadiusRatio, offset);
                if (bounds.height > area.height) {
                    high = radius - EmbeddedArrays.GetDouble(42);
                }
                else if (bounds.width > area.width) {
                    high = radius - EmbeddedArrays.GetDouble(42);
                }
                else if (bounds.width < area.width && bounds.height < area.height) {
                    low = radius + EmbeddedArrays.GetDouble(42);
                }
                else {
                    break;
                }
            }
            return new System.Collections.Generic.List<object>(){radius, bounds};
        }
        /// <summary>
        /// Shifts the center by the summed overflow times GetDouble(27) on each axis, mutating and
        /// returning the same point. With leftOverflow 10 and rightOverflow 4 the shift is 14 and,
        /// as 10 &gt; 4, x decreases; with 2 and -6 the shift is 4 and x increases.
        /// </summary>
        private IPoint2 AdjustCenter(IPoint2 center, double leftOverflow, double rightOverflow, double topOverflow, double bottomOverflow) {
            var horizontalShift = MathHelper.abs(new System.Nullable<double>(leftOverflow + rightOverflow));
            if (leftOverflow > MathHelper.abs(new System.Nullable<double>(rightOverflow))) {
                center.x -= horizontalShift * EmbeddedArrays.GetDouble(27);
            }
            else {
                center.x += horizontalShift * EmbeddedArrays.GetDouble(27);
            }
            var verticalShift = MathHelper.abs(new System.Nullable<double>(topOverflow + bottomOverflow));
            if (topOverflow > MathHelper.abs(new System.Nullable<double>(bottomOverflow))) {
                center.y -= verticalShift * EmbeddedArrays.GetDouble(27);
            }
            else {
                center.y += verticalShift * EmbeddedArrays.GetDouble(27);
            }
            return center;
        }
        public void _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context, IHierarchicalPointView root, double startAngle, double sweepAngle, double innerRadiusRatio, System.Nullable<double> offset) {
            // The start center is the top-left of bounds plus width and height each divided by
            // GetDouble(24).
            var center = GeometryFactory.buildPoint(bounds.left + bounds.width / EmbeddedArrays.GetDouble(24), bounds.top + bounds.height / EmbeddedArrays.GetDouble(24));
            var radius = EmbeddedArrays.GetDouble(15);
            var area = bounds.clone();
            // A probe sector at radius GetDouble(15) is measured; huy of the area-to-box width and
            // height ratios scales the probe radius into the search's upper limit.
            var sectorBounds = GetSectorBounds(center, radius, startAngle, sweepAngle, innerRadiusRatio * radius);
            var maxRadius = MathHelper.huy(area.width / sectorBounds.width, area.height / sectorBounds.height) * radius;
            // Each trial lays out the whole tree, so the full hierarchy rather than only the probe
            // sector decides the fit.
            var fit = FindBestRadius(renderer, area, context, center, EmbeddedArrays.GetDouble(0), maxRadius, root, startAngle, sweepAngle, innerRadiusRatio, offset);
            radius = (double)ArrayExtensions.Get<object>(fit, EmbeddedArrays.GetInt(0));
            var fitBounds = (IRectangle)ArrayExtensions.Get<object>(fit, EmbeddedArrays.GetInt(1));
            // Null bounds mean no trial ran, and the center stays as first computed.
            if ((fitBounds == null ? 0 : 1) != 0) {
                // The center is shifted by the fitted box's left and top, then the tree is
                // measured again to find the gap at each edge of area.
                center = GeometryFactory.buildPoint(center.x - fitBounds.left, center.y - fitBounds.top);
                var measured = MeasureBounds(renderer, area, context, center, radius, root, startAngle, sweepAngle, innerRadiusRatio, offset);
                if ((measured == null ? 0 : 1) != 0) {
                    // Each overflow is the signed distance from an area edge to the matching
                    // measured edge, positive when the measured edge lies right of or below it.
                    var leftOverflow = measured.left - area.left;
                    var rightOverflow = measured.right - area.right;
                    var topOverflow = measured.top - area.top;
                    var bottomOverflow = measured.bottom - area.bottom;
                    center = AdjustCenter(center, leftOverflow, rightOverflow, topOverflow, bottomOverflow);
                }
            }
            // This covert commits the final center and radius, replacing the geometry the last
            // measurement left on the views.
            var engine = new SunburstLayoutEngine();
            engine.covert(root, center.x, center.y, startAngle, sweepAngle, innerRadiusRatio * radius, radius, offset, renderer);
        }
    }
}
