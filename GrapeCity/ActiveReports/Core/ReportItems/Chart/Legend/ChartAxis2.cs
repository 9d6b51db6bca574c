/*
 * Lays out and measures a vertical axis for a cartesian chart view, handing plot space to labels
 * by shrinking the arranged rectangle across its width. The base ChartAxisBase arrange methods run
 * first, and then each override removes the width the labels used. It takes that width from the
 * right when the axis and its labels sit near, and from the left when either is far. Category
 * values become horizontal bands, one per data tick, centred on the tick's scale value and laid
 * out again later from categoryValueViewCache. Margins recorded in AdjustMargins feed into
 * GetClipRectangle, which grows the axis rectangle to cover visible labels, the unit title and
 * those margins.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartAxis2<T0> : ChartAxisBase<T0> where T0 : ICoordinateSystemView
    {
        public ChartAxis2(T0 owner, ILayoutContext context) : base(owner, context)
        {
        }

        /// <summary>
        /// For a cartesian owner, the suffix is a hash of a resource string joined with this axis's
        /// index among the owner's vertical axis views. Two vertical axes therefore get different
        /// ids. Any other owner falls back to the base suffix.
        /// </summary>
        protected override string GetIdSuffix()
        {
            if (_owner is ICartesianCoordinateSystemView cartesianView) {
                string index = ConvertHelper.toString(ArrayExtensions.indexOf<IAxisView>(cartesianView._getVerticalAxisViews(), this));
                return HashHelper._hashCode(ResourceStrings.LookupString("", 60702) + index);
            }
            return base.GetIdSuffix();
        }

        protected override IGridLineView CreateLabelView(double value, bool isMajor, IPoint2 start, IPoint2 end)
        {
            return new AxisGridline2(this, value, isMajor, start, end);
        }

        /// <summary>
        /// The hit shape is the unrotated (angle 0) rectangle centred on this axis's own rectangle,
        /// with the same width and height.
        /// </summary>
        public override IShape _shape()
        {
            IRectangle rect = _rectangle();
            return new RotatedRectangle(rect.center.x, rect.center.y, rect.width, rect.height, 0);
        }

        /// <summary>
        /// Runs after the base arrangement and only when a label layout exists. On a far axis the
        /// label width is taken off the left side: left 0, width 100 and labels 30 wide give left
        /// 30, width 70. On a near axis rect is left unchanged.
        /// </summary>
        protected override void ArrangeLabels(IChartRenderer renderer, IRectangle rect, IRenderContext context)
        {
            base.ArrangeLabels(renderer, rect, context);
            if (labelLayout != null) {
                double labelWidth = labelLayout._getWidth();
                if (_position() == AxisPosition.Far) {
                    rect.width -= labelWidth;
                    rect.left += labelWidth;
                }
            }
        }

        /// <summary>
        /// The secondary label width comes from pxv on the current rect size and is only applied
        /// when the axis position is Far.
        /// </summary>
        protected override void ArrangeSecondaryLabels(IChartRenderer renderer, IRectangle rect, IRenderContext context)
        {
            base.ArrangeSecondaryLabels(renderer, rect, context);
            double labelWidth = pxv(renderer, rect.size);
            if (_position() != AxisPosition.Far) {
                return;
            }
            rect.width -= labelWidth;
            rect.left += labelWidth;
        }

        protected override void ArrangeEndLabels(IChartRenderer renderer, IRectangle rect, IRenderContext context)
        {
            // The labels setting overrides the position: labels at Far make the axis count as far
            // even when it is placed Near.
            base.ArrangeEndLabels(renderer, rect, context);
            AxisPosition? labels = _labels();
            bool isNear = _position() == AxisPosition.Near;
            if (labels.GetValueOrDefault() == AxisPosition.Far) {
                isNear = false;
            }

            // End labels occupy the last tick size only; for tickSizes [10, 20, 15] this is 15.
            // Width always shrinks, and left moves only when the axis is far, so a near axis gives
            // up its right side.
            double labelWidth = ArrayExtensions.Get(tickSizes, tickSizes.Count - 1);
            rect.width -= labelWidth;
            if (!isNear) {
                rect.left += labelWidth;
            }
        }

        protected override void ArrangeStackedLabels(IChartRenderer renderer, IRectangle rect, IRenderContext context)
        {
            base.ArrangeStackedLabels(renderer, rect, context);
            bool isNear = _position() == AxisPosition.Near;
            AxisPosition? labels = _labels();
            if (labels.GetValueOrDefault() == AxisPosition.Far) {
                isNear = false;
            }

            // Stacked labels take every tick size except the last one, which ArrangeEndLabels
            // handles; for [10, 20, 15] the sum is 30. With one or no entries the loop adds
            // nothing.
            double labelWidth = 0;
            for (int i = 0; i < tickSizes.Count - 1; i++) {
                labelWidth += ArrayExtensions.Get(tickSizes, i);
            }
            rect.width -= labelWidth;
            if (!isNear) {
                rect.left += labelWidth;
            }
        }

        /// <summary>
        /// Places the unit label in a strip as wide as its measured width and then removes that
        /// strip from clientRect. Nothing happens when there is no unit label.
        /// </summary>
        protected override void LayoutTickLabels(IChartRenderer renderer, IRectangle clientRect, IRenderContext context)
        {
            IRotatedLabelView unitLabel = GetUnitLabelView();
            if (unitLabel == null) {
                return;
            }

            bool isNear = _position() == AxisPosition.Near;
            AxisPosition? labels = _labels();
            if (labels.GetValueOrDefault() == AxisPosition.Far) {
                isNear = false;
            }

            // A clone is laid out so clientRect keeps its original bounds until the strip is
            // subtracted. Client left 0, width 100 and a label 20 wide put the label at 80..100
            // when near and leave the client at 0..80. When far the label sits at 0..20 and the
            // client moves to 20..100.
            IRectangle rect = clientRect.clone();
            ISize measure = unitLabel._measure(renderer, rect.size)._size;
            if (isNear) {
                rect.left = rect.right - measure.width;
            }
            rect.width = measure.width;
            unitLabel._layout(renderer, rect, context);
            clientRect.width -= measure.width;
            if (!isNear) {
                clientRect.left += measure.width;
            }
        }

        protected override IRectangle AdjustMargins()
        {
            // Records how far the base result reaches past this axis's rectangle. If the base top
            // is 90 and the axis top is 100, the top margin becomes 10. GetClipRectangle adds
            // these margins back.
            IRectangle rect = base.AdjustMargins();
            if (rect.top < _rectangle().top) {
                _setTopMargin(_rectangle().top - rect.top);
            }
            if (rect.bottom > _rectangle().bottom) {
                _setBottomMargin(rect.bottom - _rectangle().bottom);
            }
            return rect;
        }

        /// <summary>
        /// Builds one category view per data tick, each a full-width horizontal band of the plot
        /// rectangle. It returns an empty list when there is no plot rectangle, or when the nice
        /// range is empty and there are no ticks.
        /// </summary>
        protected override List<IAxisValue> CreateCategoryValueViews(IDataTicksScale axisModel)
        {
            var result = new List<IAxisValue>();
            IRectangle rect = _plotRect();
            if (rect == null) {
                return result;
            }

            // A zero or negative nice range falls back to the tick count, so the bands split the
            // height evenly instead of dividing by zero.
            double gap = axisModel.niceMax() - axisModel.niceMin();
            if (gap <= 0) {
                if (axisModel._dataTicks().Count > 0) {
                    gap = axisModel._dataTicks().Count;
                }
                else {
                    return result;
                }
            }

            double startX = rect.left;
            double width = rect.width;
            foreach (double tick in axisModel._dataTicks()) {
                double? scaleValue = axisModel.value(tick);
                if (!scaleValue.HasValue || NumberUtil.isNaN(scaleValue)) {
                    continue;
                }

                // Band height is the plot height divided by the range. A height of 300 over the
                // range 0..3 gives 100, and a tick whose scale value is 150 gets the band from 100
                // to 200.
                double plotHeight = rect.height / gap;
                double y = scaleValue.Value - plotHeight / 2;
                var points = new List<IPointView2>();
                IPlotView[] plotViews = _getCoordinateSystemView()._getPlotViews();
                ChartValue itemValue = _itemValue(tick);
                if (plotViews != null && plotViews.Length != 0) {
                    // Collects the point views whose x scale value equals this tick exactly,
                    // across every plot view. A null x never matches, and the matches are handed
                    // to the tick item.
                    Handler2<IPointView2, IHitItem> collector = (pointView, hitItem) => {
                        if (pointView is IPointView point) {
                            double? x = point._getCartesianSeriesView()._getCartesianGroupView()._getXScaleValue(point);
                            if (x == tick) {
                                ArrayExtensions.Append(points, new IPointView2[] { pointView });
                            }
                        }
                    };
                    foreach (IPlotView plotView in plotViews) {
                        plotView._traversePointView<IHitItem>(collector, null);
                    }
                }

                // Clamps the band to this axis's rectangle. With the axis top at 120, a band
                // starting at 100 with height 100 becomes 120 with height 80. A band passing the
                // bottom is cut at the bottom.
                if (y < _rectangle().top) {
                    plotHeight -= _rectangle().top - y;
                    y = _rectangle().top;
                }

                double bottom = _rectangle().top + _rectangle().height;
                if (y + plotHeight > bottom) {
                    plotHeight = bottom - y;
                }

                RotatedRectangle labelPanelRc = new RotatedRectangle(startX + width / 2, y + plotHeight / 2, width, plotHeight, 0);
                IAxisValue label = CreateTickItem(itemValue, points, labelPanelRc, axisModel.value(tick).Value);
                label._setTick(tick);
                ArrayExtensions.Append(result, new IAxisValue[] { label });
            }

            return result;
        }

        /// <summary>
        /// Wraps the value, owning axis, matched points, bounds and scale position in a dao
        /// instance.
        /// </summary>
        protected IAxisValue CreateTickItem(ChartValue value, List<IPointView2> points, RotatedRectangle bounds, double tick)
        {
            return new dao(value, this, points, bounds, tick);
        }

        /// <summary>
        /// Lays out the cached category views again using the current scale. Each band's height is
        /// the plot height divided by the number of cached views, and bands are not clamped to the
        /// axis rectangle. Ticks whose scale value is null or NaN are skipped.
        /// </summary>
        protected override void __n0678c194712e8cefc5c25692()
        {
            if (categoryValueViewCache == null || categoryValueViewCache.Count <= 0) {
                return;
            }

            IAxisScaleModel scale = _scaleModel;
            double height = _plotRect().height / categoryValueViewCache.Count;
            double startX = _plotRect().left;
            double width = _plotRect().width;
            foreach (IAxisValue label in categoryValueViewCache) {
                double? value = scale._value(label._getTick());
                if (value.HasValue && !NumberUtil.isNaN(value)) {
                    double y = value.Value - height / 2;
                    RotatedRectangle labelPanelRc = new RotatedRectangle(startX + width / 2, y + height / 2, width, height, 0);
                    label._layout(labelPanelRc);
                }
            }
        }

        protected override IRectangle GetClipRectangle()
        {
            IRectangle rect = base.GetClipRectangle();
            double? origin = _getAcutalOrigin();
            Position viewPosition = getViewPosition();
            Position labelPosition = getLabelPosition();
            // Label and title bounds are merged only when there is an origin and labels are shown,
            // or when the view and label positions differ. Otherwise only the margins below are
            // added.
            if ((origin.HasValue && _labels() != AxisPosition.None) || viewPosition != labelPosition) {
                foreach (IAxisLabelView labelView in _labelViews()) {
                    if (labelView._isVisible() && _labels() != AxisPosition.None) {
                        RotatedRectangle rotatedRectangle = labelView._getRotatedRectangle() as RotatedRectangle;
                        // The four corner x coordinates of the label's rotated rectangle go
                        // through MathHelper.huz and huw, and the results are used as left and
                        // right. The y coordinates give top and bottom, forming an axis-aligned
                        // box that is unioned into rect.
                        double left = MathHelper.huz(rotatedRectangle.leftTop.x, rotatedRectangle.rightTop.x, rotatedRectangle.rightBottom.x, rotatedRectangle.leftBottom.x);
                        double right = MathHelper.huw(rotatedRectangle.leftTop.x, rotatedRectangle.rightTop.x, rotatedRectangle.rightBottom.x, rotatedRectangle.leftBottom.x);
                        double top = MathHelper.huz(rotatedRectangle.leftTop.y, rotatedRectangle.rightTop.y, rotatedRectangle.rightBottom.y, rotatedRectangle.leftBottom.y);
                        double bottom = MathHelper.huw(rotatedRectangle.leftTop.y, rotatedRectangle.rightTop.y, rotatedRectangle.rightBottom.y, rotatedRectangle.leftBottom.y);
                        var rcLabel = new IRectangle[] {
                            rect,
                            GeometryFactory.buildRectangle(left, top, right - left, bottom - top)
                        };
                        rect = RectangleHelper._unionOfRectangles(rcLabel);
                    }
                }

                IRotatedLabelView unitLabel = GetUnitLabelView();
                if (unitLabel != null && unitLabel._isVisible()) {
                    PaddingOption padding = GetTitlePadding();
                    RotatedRectangle titleRectangle = unitLabel._getRotatedRectangle();
                    double left = MathHelper.huz(titleRectangle.leftTop.x, titleRectangle.rightTop.x, titleRectangle.rightBottom.x, titleRectangle.leftBottom.x);
                    double right = MathHelper.huw(titleRectangle.leftTop.x, titleRectangle.rightTop.x, titleRectangle.rightBottom.x, titleRectangle.leftBottom.x);
                    double top = MathHelper.huz(titleRectangle.leftTop.y, titleRectangle.rightTop.y, titleRectangle.rightBottom.y, titleRectangle.leftBottom.y);
                    double bottom = MathHelper.huw(titleRectangle.leftTop.y, titleRectangle.rightTop.y, titleRectangle.rightBottom.y, titleRectangle.leftBottom.y);
                    IRectangle titleRect = GeometryFactory.buildRectangle(left, top, right - left, bottom - top);
                    // Title padding grows the title box across the axis: left and right padding
                    // for a vertical orientation, top and bottom for a horizontal one. A missing
                    // padding object or side counts as 0.
                    if (GetOrientation() == Orientation.Vertical) {
                        double paddingLeft = padding == null || padding.left == null ? 0 : padding.left.value;
                        double paddingRight = padding == null || padding.right == null ? 0 : padding.right.value;
                        titleRect.left -= paddingLeft;
                        titleRect.width += paddingLeft + paddingRight;
                    }
                    else if (GetOrientation() == Orientation.Horizontal) {
                        double paddingTop = padding == null || padding.top == null ? 0 : padding.top.value;
                        double paddingBottom = padding == null || padding.bottom == null ? 0 : padding.bottom.value;
                        titleRect.top -= paddingTop;
                        titleRect.height += paddingTop + paddingBottom;
                    }

                    var rcTitle = new IRectangle[] {
                        rect,
                        titleRect
                    };
                    rect = RectangleHelper._unionOfRectangles(rcTitle);
                }
            }

            // Top and bottom margins from AdjustMargins always extend the clip rectangle
            // vertically, whether or not labels were merged.
            rect.top -= _getTopMargin();
            rect.height += _getTopMargin() + _getBottomMargin();
            return rect;
        }
    }
}
