/*
 * Lays out a horizontal chart axis and the space its labels take. Each Arrange step calls the base
 * step first. It then takes the height it used off the remaining bounds, and also moves the top
 * edge down when the labels sit at the top, so later steps get only the space still free. Category
 * ticks become TickItem views: bands of plot height centred on each tick's value, clamped to the
 * axis rectangle, and carrying the point views that share that tick. AdjustMargins records how far
 * the base rectangle overflows the axis, and GetClipRectangle unites visible label bounds and then
 * widens the result by those margins.
 */
using System.Collections.Generic;
using AxisPosition = GrapeCity.DataVisualization.Options.AxisPosition;
using Position = GrapeCity.DataVisualization.Options.Position;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisLabelLayout<T> : ChartAxisBase<T>
        where T : ICoordinateSystemView
    {
        public AxisLabelLayout(T owner, ILayoutContext layoutContext)
            : base(owner, layoutContext)
        {
        }

        protected override string GetIdSuffix()
        {
            if (_owner is ICartesianCoordinateSystemView cs)
            {
                // The suffix is this axis's index in the cartesian view's horizontal axis list,
                // converted to a string and hashed with a looked-up resource string, so it depends
                // on the axis's position in that list.
                var index = ConvertHelper.toString(ArrayExtensions.indexOf<IAxisView>(cs._getHorizontalAxisViews(), this));

                return HashHelper._hashCode(ResourceStrings.LookupString("Name", 57560) + index);
            }
            return base.GetIdSuffix();
        }

        protected override IGridLineView CreateLabelView(double value, bool flag, IPoint2 start, IPoint2 end)
        {
            return new AxisGridline2(this, value, flag, start, end);
        }

        public override IShape _shape()
        {
            var rect = _rectangle();
            // The shape is the axis rectangle rebuilt around its centre with no rotation.
            return new RotatedRectangle(rect.center.x, rect.center.y, rect.width, rect.height, 0d);
        }

        protected override void ArrangeLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            base.ArrangeLabels(renderer, bounds, context);
            // Only an existing label layout reserves space. For example, bounds top 0 and height
            // 100 with width 20 give height 80; at the Top position top also becomes 20, leaving
            // the area below the labels.
            if (labelLayout != null)
            {
                var w = labelLayout._getWidth();
                bounds.height -= w;
                if (_position() == Position.Top)
                {
                    bounds.top += w;
                }
            }
        }

        protected override void ArrangeSecondaryLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            base.ArrangeSecondaryLabels(renderer, bounds, context);

            // The secondary labels are measured against the bounds size left after the base step,
            // and that height is consumed the same way as the primary labels.
            var height = MeasureSecondaryLabels(renderer, bounds.size);
            bounds.height -= height;
            if (_position() == Position.Top)
            {
                bounds.top += height;
            }
        }

        protected override void ArrangeEndLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            base.ArrangeEndLabels(renderer, bounds, context);

            var isTop = _position() == Position.Top;
            // Labels on the Far side count as bottom labels whatever the axis position, so their
            // space is taken from the bottom edge.
            if (_labels() == AxisPosition.Far)
            {
                isTop = false;
            }

            // Only the last tick size is reserved for end labels. tickSizes must hold at least one
            // entry, because index Count - 1 is read.
            var lastTickSize = ArrayExtensions.Get<double>(tickSizes, tickSizes.Count - 1);
            bounds.height -= lastTickSize;
            if (isTop)
            {
                bounds.top += lastTickSize;
            }
        }

        protected override void ArrangeStackedLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            base.ArrangeStackedLabels(renderer, bounds, context);

            var isTop = _position() == Position.Top;
            if (_labels() == AxisPosition.Far)
            {
                isTop = false;
            }

            var totalTickSize = 0d;
            // Sums every tick size except the last one, which ArrangeEndLabels reserves. For
            // example, sizes 4, 6, 8 reserve 10 here and 8 there.
            for (var i = 0; i < tickSizes.Count - 1; i++)
            {
                totalTickSize += ArrayExtensions.Get<double>(tickSizes, i);
            }

            bounds.height -= totalTickSize;
            if (isTop)
            {
                bounds.top += totalTickSize;
            }
        }

        protected override void LayoutTickLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            var unitLabelView = GetUnitLabelView();
            // Without a unit label nothing is reserved and bounds stay unchanged.
            if (unitLabelView == null)
            {
                return;
            }

            var isTop = _position() == Position.Top;
            if (_labels() == AxisPosition.Far)
            {
                isTop = false;
            }

            var rect = bounds.clone();
            var size = unitLabelView._measure(renderer, rect.size)._size;
            // For bottom placement the label is pinned to the bottom edge; at the top the clone
            // already starts at bounds.top.
            if (!isTop)
            {
                rect.top = bounds.bottom - size.height;
            }
            rect.height = size.height;

            unitLabelView._layout(renderer, rect, context);
            // For example, bounds 0..200 with a 15-high bottom label place it at 185..200 and
            // leave 0..185.
            bounds.height -= size.height;
            if (isTop)
            {
                bounds.top += size.height;
            }
        }

        protected override List<IAxisValue> CreateCategoryValueViews(IDataTicksScale a)
        {
            var categoryValueViews = new List<IAxisValue>();

            var plotRect = _plotRect();

            // Without a plot rectangle no category views can be sized, so the list stays empty.
            if (plotRect == null) return categoryValueViews;

            var scaleRange = a.niceMax() - a.niceMin();

            // A flat or inverted nice range falls back to the number of data ticks, so each tick
            // still gets a band width. With no ticks either, the result is empty.
            if (scaleRange <= 0.0)
            {
                if (a._dataTicks().Count > 0)
                {
                    scaleRange = a._dataTicks().Count;
                }
                else
                {
                    return categoryValueViews;
                }
            }

            var originY = plotRect.top;

            var height = plotRect.height;

            foreach (var tick in a._dataTicks())
            {
                var value = a.value(tick);

                // Ticks the scale cannot place, as missing or NaN, get no view.
                if (!value.HasValue || NumberUtil.isNaN(value)) continue;

                // Each band is the plot width split over the scale range and centred on the tick's
                // value. For example, plot width 300 over range 3 gives 100-wide bands, and value
                // 150 gives left 100.
                var width = plotRect.width / scaleRange;

                var left = value.Value - width / 2;

                var itemValue = _itemValue(tick);

                var pointViews = new List<IPointView2>();

                // Collects, across every plot view, the point views whose x scale value equals
                // this tick. This traversal runs again for each tick.
                var plotViews = _getCoordinateSystemView()._getPlotViews();

                if (plotViews != null && plotViews.Length != 0)
                {
                    foreach (var plotView in plotViews)
                    {
                        plotView._traversePointView<IHitItem>((pointView, hitItem) =>
                        {
                            if (pointView is IPointView dataPointView
                                && dataPointView._getCartesianSeriesView()._getCartesianGroupView()._getXScaleValue(dataPointView) == tick)
                            {
                                ArrayExtensions.Append(pointViews, new[] { pointView });
                            }
                        }, null);
                    }
                }

                // The band is clipped to the axis rectangle on both sides. For example, axis left
                // 50 with a band at left 20 and width 100 becomes left 50 and width 70.
                if (left < _rectangle().left)
                {
                    width -= (_rectangle().left - left);
                    left = _rectangle().left;
                }
                var rightCmp = _rectangle().left + _rectangle().width;
                if (left + width > rightCmp)
                {
                    width = rightCmp - left;
                }

                // The rectangle spans the full plot height and is centred vertically in the plot.
                var rectangle = new RotatedRectangle(left + width / 2, originY + height / 2, width, height, 0d);

                var tickItem = CreateTickItem(itemValue, pointViews, rectangle, value.Value);
                // The tick is stored on the item so _scaleLayout can re-read its position from the
                // scale model.
                tickItem._setTick(tick);

                ArrayExtensions.Append(categoryValueViews, new[] { tickItem });
            }

            return categoryValueViews;
        }

        protected IAxisValue CreateTickItem(ChartValue value, List<IPointView2> pointViews, RotatedRectangle rectangle, double position)
        {
            return new TickItem(value, this, pointViews, rectangle, position);
        }

        protected override void _scaleLayout()
        {
            // Nothing is laid out while no category views are cached.
            if (categoryValueViewCache == null || categoryValueViewCache.Count <= 0) return;

            var scaleModel = _scaleModel;

            var originY = _plotRect().top;

            // Unlike at creation, every band here gets the same width: the plot width divided by
            // the number of cached views. Views whose value is missing or NaN are skipped and keep
            // their previous layout.
            var width = _plotRect().width / categoryValueViewCache.Count;

            var height = _plotRect().height;

            foreach (var t in categoryValueViewCache)
            {
                var value = scaleModel._value(t._getTick());

                if (!value.HasValue || NumberUtil.isNaN(value)) continue;

                var rectangle = new RotatedRectangle(value.Value - width / 2 + width / 2, originY + height / 2, width, height, 0d);

                t._layout(rectangle);
            }
        }

        protected override IRectangle AdjustMargins()
        {
            var rectangle = base.AdjustMargins();

            // Overflow past the axis rectangle on either side becomes a margin. For example, base
            // left 40 against axis left 50 sets a left margin of 10.
            if (rectangle.left < _rectangle().left)
            {
                _setLeftMargin(_rectangle().left - rectangle.left);
            }

            if (rectangle.right > _rectangle().right)
            {
                _setRightMargin(rectangle.right - _rectangle().right);
            }

            return rectangle;
        }

        protected override IRectangle GetClipRectangle()
        {
            var tf = base.GetClipRectangle();

            var actualOrigin = _getAcutalOrigin();

            var viewPosition = getViewPosition();

            var labelPosition = getLabelPosition();

            // Label bounds are merged into the clip only when an actual origin exists with labels
            // shown, or when the labels sit on a different side from the axis view.
            if ((actualOrigin.HasValue && _labels() != AxisPosition.None) || viewPosition != labelPosition)
            {
                foreach (var labelView in _labelViews())
                {
                    if (labelView._isVisible() && _labels() != AxisPosition.None)
                    {
                        var rect = labelView._getRotatedRectangle() as RotatedRectangle;

                        // The axis-aligned box of a rotated label comes from the minimum and
                        // maximum of its four corners.
                        var left = MathHelper.Min(rect.leftTop.x, rect.rightTop.x, rect.rightBottom.x, rect.leftBottom.x);
                        var top = MathHelper.Min(rect.leftTop.y, rect.rightTop.y, rect.rightBottom.y, rect.leftBottom.y);
                        var right = MathHelper.Max(rect.leftTop.x, rect.rightTop.x, rect.rightBottom.x, rect.leftBottom.x);
                        var bottom = MathHelper.Max(rect.leftTop.y, rect.rightTop.y, rect.rightBottom.y, rect.leftBottom.y);

                        tf = RectangleHelper._unionOfRectangles(new IRectangle[] { tf, GeometryFactory.buildRectangle(left, top, right - left, bottom - top) });
                    }
                }

                var unitLabelView = GetUnitLabelView();
                if (unitLabelView != null && unitLabelView._isVisible())
                {
                    var padding = GetTitlePadding();

                    var rect = unitLabelView._getRotatedRectangle();

                    var left = MathHelper.Min(rect.leftTop.x, rect.rightTop.x, rect.rightBottom.x, rect.leftBottom.x);
                    var top = MathHelper.Min(rect.leftTop.y, rect.rightTop.y, rect.rightBottom.y, rect.leftBottom.y);
                    var right = MathHelper.Max(rect.leftTop.x, rect.rightTop.x, rect.rightBottom.x, rect.leftBottom.x);
                    var bottom = MathHelper.Max(rect.leftTop.y, rect.rightTop.y, rect.rightBottom.y, rect.leftBottom.y);

                    var bounds = GeometryFactory.buildRectangle(left, top, right - left, bottom - top);

                    // With Top orientation the unit label box is widened by its left and right
                    // padding; with Left it is heightened by its top and bottom padding. Missing
                    // padding sides count as 0.
                    if (padding != null)
                    {
                        if (GetOrientation() == Position.Top)
                        {
                            var width = padding.left?.value ?? 0d;

                            var width2 = padding.right?.value ?? 0d;

                            bounds.left -= width;
                            bounds.width += width + width2;
                        }
                        else if (GetOrientation() == Position.Left)
                        {
                            var height = padding.top?.value ?? 0d;

                            var height2 = padding.bottom?.value ?? 0d;

                            bounds.top -= height;
                            bounds.height += height + height2;
                        }
                    }

                    tf = RectangleHelper._unionOfRectangles(new IRectangle[] { tf, bounds });
                }
            }

            // The clip grows by the stored margins on both sides. For example, margins 10 and 5
            // move left by 10 and add 15 to the width.
            tf.left -= _getLeftMargin();
            tf.width += _getLeftMargin() + _getRightMargin();

            return tf;
        }
    }
}
