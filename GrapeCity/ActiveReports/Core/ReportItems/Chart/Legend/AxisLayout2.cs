/*
 * Moves chart data labels so they stop overlapping each other, visible axis labels, the axis
 * rectangles and the point shapes, then flags moved labels for connecting lines. Initialize stores
 * the labels, their starting positions and the inner plot area. _layout pushes labels off the
 * axes, splits them into clean and overlapping groups, and for each overlapping label walks a copy
 * of its bounding rectangle in half-unit steps both ways along the value direction to find the
 * nearest free spot. Moves are worked out on cloned rectangles and applied to each label as one
 * translation at the end. _layout skips all work while the plot rectangle matches the previous
 * run's, so Initialize must come first because it clears that cache.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisLayout2 : IChartElement4
    {
        private readonly IPlotView plotView;
        private List<DataLabelView3> labels;
        /// <summary>
        /// Captured in Initialize and compared by index in UpdateConnectingLines, so the labels
        /// list must keep its order between the two calls.
        /// </summary>
        private List<IPoint2> initialPositions;
        private readonly IDataLabelPlacement placement;
        /// <summary>
        /// Inner plot area from the render context; the stepping search treats it as the limit of
        /// travel.
        /// </summary>
        private IRectangle plotAreaRect;
        /// <summary>
        /// Plot view rectangle seen by the last _layout; null forces the next layout to run.
        /// </summary>
        private IRectangle lastPlotRect;
        public AxisLayout2(CartesianPlotView3 view, IDataLabelPlacement labelPlacement)
        {
            plotView = view;
            placement = labelPlacement;
        }

        /// <summary>
        /// Must be called before _layout. Clearing lastPlotRect makes the next _layout run even if
        /// the plot rectangle has not changed.
        /// </summary>
        public void Initialize(List<DataLabelView3> labelViews, IRenderContext context)
        {
            labels = labelViews;
            initialPositions = labels.Map(label => label.position);
            lastPlotRect = null;
            plotAreaRect = context._innerPlotAreaRect;
        }

        public void _layout(RenderAction done, IRenderContext context)
        {
            var view = (plotView as CartesianPlotView3);
            var bounds = plotAreaRect;
            // When nothing has moved, done is still invoked so the caller's render chain
            // continues.
            if (lastPlotRect != null && lastPlotRect.equalsWith(view._rectangle()))
            {
                done();
                return;
            }

            lastPlotRect = view._rectangle();
            var items = labels;
            // This translates the real labels, so the rectangles read below already include any
            // shift away from an axis.
            MoveOffAxes(view, items);
            var pointRects = CollectPointRectangles(view);
            var axisLabelShapes = CollectAxisLabelShapes(view);
            var swapAxes = view._getSwapAxes();
            // Index 0 holds overlapping labels and index 1 clean ones. placed grows as each
            // overlapping label is settled, so later labels also avoid positions already chosen.
            var groups = SplitOverlapping(items, axisLabelShapes, pointRects);
            var overlapping = groups.Get(0);
            var placed = groups.Get(1);
            var rects = items.Map(item => item._getBoundingRectangle());
            // Clones keep the starting centers fixed while rects are moved. They are the return
            // point after each probe and the base for the final translation.
            var origins = rects.Map(rect => rect?.clone());
            foreach (var index in overlapping)
            {
                var label = items.Get(index);
                var rect = rects.Get(index);
                if (rect != null)
                {
                    var pointView = label._pointView();
                    // The search runs vertically, or horizontally when axes are swapped, and is
                    // flipped when yAxisFarDirection is negative.
                    var direction = VectorFactory._buildVerticalVector();
                    if (swapAxes) direction = VectorFactory._buildHorizontalVector();
                    if (LabelAxisHelper.yAxisFarDirection(pointView) < 0) direction = direction._reverse();
                    // Each pass adds another 0.5 to the rectangle's offset, so after 6 passes it
                    // sits 3 units from its origin.
                    var step = 0.5;
                    var reversed = false;
                    IPoint2 firstHit = null;
                    IPoint2 secondHit = null;
                    // The loop stops after a second out-of-bounds hit or a second free spot. A
                    // first hit of either kind resets the rectangle to its origin and reverses the
                    // direction.
                    while (true)
                    {
                        Move(rect, direction.X * step, direction.Y * step);
                        // Only the movement axis is checked: left and right with swapped axes, top
                        // and bottom otherwise.
                        if (IsOutOfBounds(rect, bounds, swapAxes))
                        {
                            Move(rect, origins.Get(index).center.x - rect.center.x, origins.Get(index).center.y - rect.center.y);
                            if (reversed) break;
                            reversed = true;
                            direction = direction._reverse();
                        }

                        var collides = false;
                        // This uses the moved copies of placed labels, so positions already chosen
                        // count as obstacles.
                        foreach (var other in placed)
                        {
                            if (rects.Get(other).intersectsWith(rect))
                            {
                                collides = true;
                                break;
                            }
                        }

                        if (axisLabelShapes != null)
                        {
                            if (!collides)
                            {
                                var shape = ShapeBuilder3._defaultShapeBuilder._BuildRectangleShapeFromRect(rect);
                                foreach (var axisShape in axisLabelShapes)
                                {
                                    if (GeometryHelper2._whetherIntersect(axisShape, shape))
                                    {
                                        collides = true;
                                        break;
                                    }
                                }

                                if (pointRects != null)
                                {
                                    if (!collides)
                                    {
                                        // Labels with inner placement may sit over their points,
                                        // so point collisions are ignored for them.
                                        if (!HasInnerPlacement(label))
                                        {
                                            foreach (var pointRect in pointRects)
                                            {
                                                if (rect.intersectsWith(pointRect))
                                                {
                                                    collides = true;
                                                    break;
                                                }
                                            }
                                        }
                                    }
                                }

                                // The collision may be with an axis rectangle. The rectangle is
                                // pushed just past the axis and kept there only if no axis label
                                // then intersects it; otherwise the push is undone.
                                if (collides)
                                {
                                    var offset = GetAxisOverlapOffset(view, rect);
                                    if (offset != null)
                                    {
                                        Move(rect, offset.Get(0), offset.Get(1));
                                        var movedShape = ShapeBuilder3._defaultShapeBuilder._BuildRectangleShapeFromRect(rect);
                                        collides = axisLabelShapes.AnyMatches(item => GeometryHelper2._whetherIntersect(item, movedShape));
                                        if (collides) Move(rect, -offset.Get(0), -offset.Get(1));
                                    }
                                }
                            }
                        }

                        // Free spot found: record its center, return to the origin, then search
                        // the other way or finish if both ways are done.
                        if (!collides)
                        {
                            var center = rect.center;
                            Move(rect, origins.Get(index).center.x - center.x, origins.Get(index).center.y - center.y);
                            if (reversed)
                            {
                                secondHit = center;
                                break;
                            }
                            firstHit = center;
                            reversed = true;
                            direction = direction._reverse();
                        }
                    }

                    // The label counts as placed even when no spot was found. In that case its
                    // rectangle was reset to the origin, so it does not move.
                    placed.Append(index);
                    if (firstHit != null || secondHit != null)
                    {
                        // The nearer hit wins by squared distance, and a tie goes to firstHit. For
                        // example, a firstHit 3 units away (9) loses to a secondHit 2 units away
                        // (4).
                        var useFirst = true;
                        if (firstHit != null && secondHit != null)
                            useFirst = GeometryHelper2.DisPointToPointSquare(firstHit, origins.Get(index).center) <= GeometryHelper2.DisPointToPointSquare(secondHit, origins.Get(index).center)
                                ? true
                                : false;
                        else
                            useFirst = firstHit != null;
                        if (useFirst)
                        {
                            Move(rect, firstHit.x - rect.center.x, firstHit.y - rect.center.y);
                        }
                        else
                        {
                            Move(rect, secondHit.x - rect.center.x, secondHit.y - rect.center.y);
                        }
                    }
                }
            }

            // Each label moves by the difference between its moved and original centers. Labels
            // with a null rectangle are left as they are.
            for (int i = 0; i < items.Count; i++)
            {
                var moved = rects.Get(i);
                var origin = origins.Get(i);
                if (moved != null)
                {
                    items.Get(i)._translate(moved.center.x - origin.center.x, moved.center.y - origin.center.y);
                }
            }

            UpdateConnectingLines(items);
            done();
        }

        /// <summary>
        /// Gathers rotated rectangles of visible labels on visible axes whose _position() is not 0.
        /// Only label views implementing IAxisLabelView are added.
        /// </summary>
        List<RotatedRectangle> CollectAxisLabelShapes(IPlotView view)
        {
            var shapes = new List<RotatedRectangle>();
            var coordinateSystem = view._coordinateSystemView();
            if (coordinateSystem is IAxisViewTraverser)
            {
                ((coordinateSystem as IAxisViewTraverser))._traverseAxisView<IHitItem>(((axisView, state) =>
                {
                    if (axisView._isVisible() && axisView._position() != 0)
                    {
                        ((ILabelTraversal)axisView)._traverseLabelView<IHitItem>(((labelView, labelState) =>
                        {
                            if (labelView._isVisible())
                            {
                                if (labelView is IAxisLabelView)
                                {
                                    shapes.Append((labelView as IAxisLabelView)._getRotatedRectangle() as RotatedRectangle);
                                }
                            }
                        }), null);
                    }
                }), null);
            }

            return shapes;
        }

        /// <summary>
        /// Mutates the rectangle in place, which is why _layout works on clones and keeps origins
        /// apart.
        /// </summary>
        void Move(IRectangle rect, double dx, double dy)
        {
            rect.left += dx;
            rect.top += dy;
        }

        bool IsOutOfBounds(IRectangle rect, IRectangle bounds, bool swapAxes)
        {
            if (swapAxes)
            {
                if (rect.left < bounds.left || rect.right > bounds.right) return true;
            }
            else
            {
                if (rect.top < bounds.top || rect.bottom > bounds.bottom) return true;
            }

            return false;
        }

        /// <summary>
        /// Returns one rectangle per visible chart point. A null bounding rectangle is replaced by
        /// an empty one.
        /// </summary>
        List<IRectangle> CollectPointRectangles(CartesianPlotView3 view)
        {
            List<IRectangle> rects = new List<IRectangle>();
            view._traverseCartesianGroupView<IHitItem>(((group, state) =>
            {
                group._traverseCartesianSeriesView<IHitItem>(((series, seriesState) =>
                {
                    series._traverseCartesianPointView<IHitItem>(((point, pointState) =>
                    {
                        if (point._isVisible())
                        {
                            if (point is IChartPointView)
                            {
                                var rect = point._getBoundingRectangle();
                                rects.Append(rect != null ? rect : EmptyRectangleFactory._buildEmptyRectangle());
                            }
                        }
                    }), seriesState);
                }), state);
            }), null);
            return rects;
        }

        /// <summary>
        /// Acts only when connectingLineType is 1. Each flag is first cleared, then set if the
        /// label's position differs from the one recorded in Initialize.
        /// </summary>
        void UpdateConnectingLines(List<DataLabelView3> items)
        {
            if ((int)placement.connectingLineType == 1)
            {
                for (int i = 0; i < items.Count; i++)
                {
                    items.Get(i).showConnectingLine = false;
                    var position = items.Get(i).position;
                    if (position != null)
                    {
                        if (!position.equalsWith(initialPositions.Get(i)))
                        {
                            items.Get(i).showConnectingLine = true;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Inner placement means position is 1, or xPlacement and yPlacement are both 1.
        /// </summary>
        bool HasInnerPlacement(DataLabelView3 label)
        {
            if ((int)label.option.position == 1) return true;
            if ((int)label.option.xPlacement == 1 && (int)label.option.yPlacement == 1) return true;
            return false;
        }

        /// <summary>
        /// Returns the shift {dx, dy} that moves rect just clear of the axis it crosses, or null.
        /// With swapped axes only the horizontal axis is tested and the shift is vertical;
        /// otherwise only the vertical axis is tested and the shift is horizontal.
        /// </summary>
        List<double> GetAxisOverlapOffset(CartesianPlotView3 view, IRectangle rect)
        {
            var horizontalRect = view._horizontalAxisView()._rectangle();
            var verticalRect = view._verticalAxisView()._rectangle();
            var plotRect = view._rectangle();
            var swapAxes = view._getSwapAxes();
            double dx = 0, dy = 0;
            if (rect != null)
            {
                if (swapAxes)
                {
                    // atValue is true when the axis position value is 2. Edge comparisons use
                    // pixel rounding so near-equal coordinates count as touching.
                    var atValue = (int)view._horizontalAxisView().position == 2;
                    if (rect.intersectsWith(horizontalRect))
                    {
                        var below = true;
                        // When the axis touches a plot edge, the label goes to the side facing
                        // that edge. Otherwise it goes to whichever side of the axis edge its
                        // center lies on.
                        if (atValue && NullableDoublePixelRoundEqualityComparer._numberPixelRoundEqualityComparer._equalsWith(horizontalRect.bottom, plotRect.top))
                        {
                            below = true;
                        }
                        else if (!atValue && NullableDoublePixelRoundEqualityComparer._numberPixelRoundEqualityComparer._equalsWith(horizontalRect.top, plotRect.bottom))
                        {
                            below = false;
                        }
                        else
                        {
                            var edge = (atValue ? horizontalRect.bottom : horizontalRect.top);
                            below = (rect.center.y > edge) ? true : false;
                        }

                        if (below)
                        {
                            // For example, axis bottom 100 and label top 95 give dy = 5, putting
                            // the label's top on the axis bottom.
                            dy = horizontalRect.bottom - rect.top;
                        }
                        else
                        {
                            dy = horizontalRect.top - rect.bottom;
                        }
                    }
                }
                else
                {
                    var atValue = (int)view._verticalAxisView().position == 2;
                    if (rect.intersectsWith(verticalRect))
                    {
                        var toRight = true;
                        if (atValue && NullableDoublePixelRoundEqualityComparer._numberPixelRoundEqualityComparer._equalsWith(verticalRect.left, plotRect.right))
                        {
                            toRight = false;
                        }
                        else if (!atValue && NullableDoublePixelRoundEqualityComparer._numberPixelRoundEqualityComparer._equalsWith(verticalRect.right, plotRect.left))
                        {
                            toRight = true;
                        }
                        else
                        {
                            var edge = (atValue ? verticalRect.left : verticalRect.right);
                            toRight = (rect.center.x >= edge) ? true : false;
                        }

                        if (toRight)
                        {
                            // For example, axis right 40 and label left 35 give dx = 5, putting
                            // the label's left edge on the axis right.
                            dx = verticalRect.right - rect.left;
                        }
                        else
                        {
                            dx = verticalRect.left - rect.right;
                        }
                    }
                }
            }

            // A zero shift returns null, so callers can tell that no overlap was found.
            if (dx != 0 || dy != 0)
            {
                return new List<double>() {dx, dy};
            }

            return null;
        }

        /// <summary>
        /// Unlike the search loop, this translates the labels themselves, one at a time, using each
        /// label's current bounding rectangle.
        /// </summary>
        void MoveOffAxes(CartesianPlotView3 view, List<DataLabelView3> items)
        {
            foreach (var item in items)
            {
                var rect = item._getBoundingRectangle();
                var offset = GetAxisOverlapOffset(view, rect);
                if (offset != null) item._translate(offset.Get(0), offset.Get(1));
            }
        }

        /// <summary>
        /// Greedy pass in index order: a label is tested only against earlier clean labels, so the
        /// first of two overlapping labels stays clean. Labels with a null shape land in neither
        /// list and are never moved. Indices are stored as doubles.
        /// </summary>
        List<List<double>> SplitOverlapping(List<DataLabelView3> items, List<RotatedRectangle> axisLabelShapes, List<IRectangle> pointRects)
        {
            var overlapping = new List<double>();
            var clean = new List<double>();
            for (int i = 0; i < items.Count; i++)
            {
                var collides = false;
                var shape = items.Get(i)._rectangleShape();
                if (shape != null)
                {
                    var rect = items.Get(i)._getBoundingRectangle();
                    foreach (var other in clean)
                    {
                        if (GeometryHelper2._whetherIntersect(items.Get(other)._rectangleShape(), shape))
                        {
                            collides = true;
                            break;
                        }
                    }

                    // Any intersection with an axis label marks the data label as overlapping.
                    if (axisLabelShapes != null)
                    {
                        foreach (var axisShape in axisLabelShapes)
                        {
                            if (GeometryHelper2._whetherIntersect(axisShape, shape))
                            {
                                collides = true;
                                break;
                            }
                        }
                    }

                    // Point rectangles are checked only when nothing else has collided, and never
                    // for inner-placed labels.
                    if (!collides)
                    {
                        if (pointRects != null)
                        {
                            if (!HasInnerPlacement(items.Get(i)))
                            {
                                foreach (var pointRect in pointRects)
                                {
                                    if (rect.intersectsWith(pointRect))
                                    {
                                        collides = true;
                                        break;
                                    }
                                }
                            }
                        }
                    }

                    if (!collides)
                    {
                        clean.Append(i);
                    }
                    else
                    {
                        overlapping.Append(i);
                    }
                }
            }

            // The order matters: _layout reads overlapping with Get(0) and clean with Get(1).
            return new List<List<double>>() {overlapping, clean};
        }
    }
}
