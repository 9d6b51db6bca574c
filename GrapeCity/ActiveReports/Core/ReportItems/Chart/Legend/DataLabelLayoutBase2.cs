/*
 * Places the text of a chart data label next to its data point and records the endpoints of the
 * line that joins them. DataLabelLayoutBase2 turns the label's placement and text position into a
 * side of the point's bounding rectangle. It then measures the text, picks Inside or Outside when
 * the position is Auto, lays out the text view and clamps it into the data-labels rectangle.
 * PlacedDataLabelLayout runs its own version of that path, but only for Auto placement.
 * PointLabelsView gives each child plot-area view a data source built from one point's data
 * slices, then passes layout, rendering and hit testing on to those children.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Options;

    /// <summary>
    /// Base for label layouts over a point view T0 that can report a bounding rectangle, with label
    /// options T1. LayoutTextView lays out the text view and sets the line endpoints _startPoint
    /// and _endPoint.
    /// </summary>
    internal abstract class DataLabelLayoutBase2<T0, T1> : DataLabelViewBase2<T0, T1> where T0 : IPointView2, IBoundingRectangleProvider where T1 : DataLabelModel
    {
        public DataLabelLayoutBase2(T0 seriesPoint, ITextContent drawingPointLabelParam, T1 extendaPointLabel) : base(seriesPoint, drawingPointLabelParam, extendaPointLabel) { }

        /// <summary>
        /// 设置数据点标签最佳方位
        /// </summary>
        protected virtual Position ResolvePosition(TextPosition position, Placement placement)
        {
            // A Center text position overrides any placement. Otherwise the placement picks the
            // side, and any placement other than the four sides falls to Center.
            if (position == TextPosition.Center) return Position.Center;

            switch (placement)
            {
                case Placement.Left:
                    return Position.Left;
                case Placement.Top:
                    return Position.Top;
                case Placement.Right:
                    return Position.Right;
                case Placement.Bottom:
                    return Position.Bottom;
                default:
                    return Position.Center;
            }
        }

        /// <summary>
        /// Used for Auto positions. It tests whether a label of the given size, pushed offset past
        /// the chosen edge of the point's rectangle, would cross the matching edge of
        /// plotRectangle. Example: rect.left 30, offset 5 and width 40 give 30-5-40 = -15, which is
        /// below a plotRectangle.left of 0, so the result is Inside. Center, or a side that fits,
        /// yields Outside.
        /// </summary>
        protected TextPosition FitTextPosition(Position best, ISize size, IRectangle plotRectangle, double offset)
        {
            // Check Whether it is fit the plot area.
            IRectangle rect = GetBoundingRectangle();
            switch (best)
            {
                case Position.Left:
                    if ((rect.left - offset - size.width) < plotRectangle.left) return TextPosition.Inside;
                    break;
                case Position.Right:
                    if (rect.right + offset + size.width > plotRectangle.right) return TextPosition.Inside;
                    break;
                case Position.Top:
                    if ((rect.top - offset - size.height) < plotRectangle.top) return TextPosition.Inside;
                    break;
                case Position.Bottom:
                    if (rect.bottom + offset + size.height > plotRectangle.bottom) return TextPosition.Inside;
                    break;
            }
            return TextPosition.Outside;
        }

        /// <summary>
        /// The order matters: resolve the side, measure the text, settle Auto, anchor at the middle
        /// of the chosen edge, shift by offset, clamp, lay out the text, then set the line
        /// endpoints from the anchor and the shifted point.
        /// </summary>
        protected override void LayoutTextView(IChartRenderer transform, IRectangle clipRect, IRenderContext clips)
        {
            TextPosition position;
            Placement placement;
            Position best;
            IPlotView parent;
            IRectangle plotRect;
            ISize txtSize;
            double offset;
            IPoint2 temp;
            IPoint2 labelOpPoint;
            T0 point = PointView;
            parent = point._getPlotView();
            T1 extendaLabel = LabelOptions;
            placement = extendaLabel.placement;
            position = _position();
            best = ResolvePosition(position, placement);
            // The incoming clipRect is replaced by the point's own bounding rectangle. Every
            // anchor below is taken from it, not from the caller's rectangle.
            clipRect = GetBoundingRectangle();
            // Clamping below uses the layout view's data-labels rectangle, while the Auto fit test
            // checks against parent._rectangle() instead.
            plotRect = parent._getLayoutView()._dataLabelsRectangle();
            offset = extendaLabel.offset;
            temp = null;
            // The text is measured in a box maxWidth wide and 5 high. The resulting _size supplies
            // the width and height used by every shift and clamp below.
            txtSize = _measure(transform, GeometryFactory.buildSize(maxWidth, 5))._size;
            // Only Auto is resolved here. An explicit Inside or Outside is used as given, and a
            // Center position has already forced best to Center.
            if (position == TextPosition.Auto) position = FitTextPosition(best, txtSize, parent._rectangle(), offset);

            // Top anchors at the middle of the top edge. Inside puts the label's top offset below
            // the edge; Outside puts its bottom offset above it. Example for Outside: top 25,
            // offset 10 and height 20 give y 15. Since 15-20 = -5 is above a plotRect.top of 0, y
            // becomes 20 and the label spans 0 to 20.
            if (best == Position.Top)
            {
                labelOpPoint = clipRect.center.clone();
                labelOpPoint.y = clipRect.top;
                temp = labelOpPoint.clone();
                if (position == TextPosition.Inside)
                {
                    temp.y += offset;
                    if (temp.y + txtSize.height > plotRect.bottom) temp.y = plotRect.bottom - txtSize.height;
                    // The label's left edge is a quarter of its width left of the anchor x. An
                    // anchor x of 100 with width 40 gives a rectangle from 90 to 130.
                    _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - (txtSize.width / 4), temp.y, txtSize.width, txtSize.height), clips);
                }
                else
                {
                    temp.y -= offset;
                    if ((temp.y - txtSize.height) < plotRect.top) temp.y = plotRect.top + txtSize.height;
                    _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - (txtSize.width / 4), temp.y - txtSize.height, txtSize.width, txtSize.height), clips);
                }
            }
            else if (best == Position.Bottom)
            {
                // Bottom mirrors Top, anchoring on the bottom edge. Inside moves up by offset and
                // is clamped so the label's top stays within plotRect.top. Outside moves down and
                // is clamped so its bottom stays within plotRect.bottom.
                labelOpPoint = clipRect.center.clone();
                labelOpPoint.y = clipRect.bottom;
                temp = labelOpPoint.clone();
                if (position == TextPosition.Inside)
                {
                    temp.y -= offset;
                    if (temp.y - txtSize.height < plotRect.top) temp.y = plotRect.top + txtSize.height;
                    _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - (txtSize.width / 4), temp.y - txtSize.height, txtSize.width, txtSize.height), clips);
                }
                else
                {
                    temp.y += offset;
                    if (temp.y + txtSize.height > plotRect.bottom) temp.y = plotRect.bottom - txtSize.height;
                    _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - (txtSize.width / 4), temp.y, txtSize.width, txtSize.height), clips);
                }
            }
            else if (best == Position.Left)
            {
                // Left anchors at the middle of the left edge. Inside puts the label's left edge
                // offset to the right of it; Outside puts the label's right edge offset to the
                // left. In both cases the label's top sits a quarter of its height above the
                // anchor y.
                labelOpPoint = clipRect.center.clone();
                labelOpPoint.x = clipRect.left;
                temp = labelOpPoint.clone();
                if (position == TextPosition.Inside)
                {
                    temp.x += offset;
                    if (temp.x + txtSize.width > plotRect.right) temp.x = plotRect.right - txtSize.width;
                    _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x, temp.y - (txtSize.height / 4), txtSize.width, txtSize.height), clips);
                }
                else
                {
                    temp.x -= offset;
                    if ((temp.x - txtSize.width) < plotRect.left) temp.x = plotRect.left + txtSize.width;
                    _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - txtSize.width, temp.y - (txtSize.height / 4), txtSize.width, txtSize.height), clips);
                }
            }
            else if (best == Position.Right)
            {
                // Right mirrors Left. Inside places the label's right edge offset left of the
                // right edge, clamped to plotRect.left. Outside places its left edge offset to the
                // right, clamped to plotRect.right.
                labelOpPoint = clipRect.center.clone();
                labelOpPoint.x = clipRect.right;
                temp = labelOpPoint.clone();
                if (position == TextPosition.Inside)
                {
                    temp.x -= offset;
                    if ((temp.x - txtSize.width) < plotRect.left) temp.x = plotRect.left + txtSize.width;
                    _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - txtSize.width, temp.y - (txtSize.height / 4), txtSize.width, txtSize.height), clips);
                }
                else
                {
                    temp.x += offset;
                    if (temp.x + txtSize.width > plotRect.right) temp.x = plotRect.right - txtSize.width;
                    _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x, temp.y - (txtSize.height / 4), txtSize.width, txtSize.height), clips);
                }
            }
            else
            {
                // Center places the label a quarter of its width and height up and left of the
                // point's center. If that quarter-width test runs past plotRect on either side,
                // the label is set flush against that side instead. Example: center x 195, width
                // 40 and plotRect.right 200 give 195+10 > 200, so the label spans 160 to 200.
                labelOpPoint = clipRect.center.clone();
                temp = labelOpPoint.clone();

                if ((temp.x + txtSize.width / 4) > plotRect.right) // right
                    _textView()._layout(transform, GeometryFactory.buildRectangle(plotRect.right - txtSize.width, temp.y - txtSize.height / 4, txtSize.width, txtSize.height), clips);
                else if ((temp.x - txtSize.width / 4) < plotRect.left) // left
                    _textView()._layout(transform, GeometryFactory.buildRectangle(plotRect.left, temp.y - txtSize.height / 4, txtSize.width, txtSize.height), clips);
                else
                    _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - txtSize.width / 4, temp.y - txtSize.height / 4, txtSize.width, txtSize.height), clips);
            }

            // With LinePosition.Center the line starts at the point's center; otherwise it starts
            // at the edge anchor. It ends at temp, the shifted and clamped anchor. In the Center
            // case temp is the point's center itself.
            if (_linePosition() == LinePosition.Center) _startPoint = clipRect.center;
            else _startPoint = labelOpPoint;

            _endPoint = temp;
        }

        /// <summary>
        /// Substitutes an empty rectangle when the point reports none, so callers can read edges
        /// and center without a null check.
        /// </summary>
        protected IRectangle GetBoundingRectangle()
        {
            IRectangle pointRect;
            pointRect = PointView._getBoundingRectangle();
            if (pointRect == null) return EmptyRectangleFactory._buildEmptyRectangle();
            return pointRect;
        }
    }

    /// <summary>
    /// Changes only Auto placement. Any explicit placement runs the base layout unchanged.
    /// </summary>
    internal abstract class PlacedDataLabelLayout<T0, T1> : DataLabelLayoutBase2<T0, T1> where T0 : IPointView2, IBoundingRectangleProvider where T1 : DataLabelModel
    {
        public PlacedDataLabelLayout(T0 seriesPoint, ITextContent drawingPointLabelParam, T1 extendaPointLabel) : base(seriesPoint, drawingPointLabelParam, extendaPointLabel) { }

        protected override void LayoutTextView(IChartRenderer transform, IRectangle clipRect, IRenderContext clips)
        {
            Placement placement;
            if ((placement = LabelOptions.placement) != Placement.Auto)
            {
                base.LayoutTextView(transform, clipRect, clips);
            }
            else
            {
                // In this branch placement1 is Auto, so with the base ResolvePosition best is
                // Center and only the final branch runs. The side branches are reached only when a
                // derived type overrides ResolvePosition.
                TextPosition position = _position();
                IPlotView parent;
                Placement placement1;
                Position best;
                IRectangle plotRect;
                ISize size;
                double offset;
                IPoint2 temp;
                T0 point;
                T1 extendaLabel;
                IPoint2 labelOpPoint;
                point = PointView;
                parent = point._getPlotView();
                extendaLabel = LabelOptions;
                offset = extendaLabel.offset;
                plotRect = parent._getLayoutView()._dataLabelsRectangle();
                clipRect = GetBoundingRectangle();
                placement1 = extendaLabel.placement;
                best = ResolvePosition(position, placement1);
                size = _measure(transform, GeometryFactory.buildSize(maxWidth, 5))._size;
                // labelOpPoint starts at the center, and each side branch moves one of its
                // coordinates to an edge. In the Center branch it stays at the center, so the
                // start and end of the line coincide there.
                labelOpPoint = clipRect.center.clone();

                temp = null;

                if (position == TextPosition.Auto) position = FitTextPosition(best, size, parent._rectangle(), offset);

                if (best == Position.Top)
                {
                    // Unlike the base layout, the anchor edge here depends on Inside or Outside.
                    // Top Inside anchors on the bottom edge and places the label offset below it.
                    // Top Outside anchors on the top edge and places it offset above.
                    if (position == TextPosition.Inside)
                    {
                        labelOpPoint.y = clipRect.bottom;
                        temp = labelOpPoint.clone();
                        temp.y += offset;

                        if (temp.y + size.height > plotRect.bottom)
                        {
                            temp.y = plotRect.bottom - size.height;
                        }

                        _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - size.width / 4, temp.y, size.width, size.height), clips);
                    }
                    else
                    {
                        labelOpPoint.y = clipRect.top;
                        temp = labelOpPoint.clone();
                        temp.y -= offset;

                        if (temp.y - size.height < plotRect.top)
                        {
                            temp.y = plotRect.top + size.height;
                        }

                        _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - size.width / 4, temp.y - size.height, size.width, size.height), clips);
                    }
                }
                else if (best == Position.Left)
                {
                    // Left Inside anchors on the right edge and extends the label rightward. Left
                    // Outside anchors on the left edge and extends it leftward, clamped to
                    // plotRect.left.
                    if (position == TextPosition.Inside)
                    {
                        labelOpPoint.x = clipRect.right;
                        temp = labelOpPoint.clone();
                        temp.x += offset;

                        if (temp.x + size.width > plotRect.right)
                        {
                            temp.x = plotRect.right - size.width;
                        }

                        _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x, temp.y - size.height / 4, size.width, size.height), clips);
                    }
                    else
                    {
                        labelOpPoint.x = clipRect.left;
                        temp = labelOpPoint.clone();
                        temp.x -= offset;

                        if (temp.x - size.width < plotRect.left)
                        {
                            temp.x = plotRect.left + size.width;
                        }
                        _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - size.width, temp.y - size.height / 4, size.width, size.height), clips);
                    }
                }
                else if (best == Position.Bottom)
                {
                    // Bottom Inside anchors on the top edge with the label above it. Bottom
                    // Outside anchors on the bottom edge with the label below it, clamped to
                    // plotRect.bottom.
                    if (position == TextPosition.Inside)
                    {
                        labelOpPoint.y = clipRect.top;
                        temp = labelOpPoint.clone();
                        temp.y -= offset;

                        if (temp.y - size.height < plotRect.top)
                        {
                            temp.y = plotRect.top + size.height;
                        }

                        _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - size.width / 4, temp.y - size.height, size.width, size.height), clips);
                    }
                    else
                    {
                        labelOpPoint.y = clipRect.bottom;
                        temp = labelOpPoint.clone();
                        temp.y += offset;

                        if (temp.y + size.height > plotRect.bottom)
                        {
                            temp.y = plotRect.bottom - size.height;
                        }

                        _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - size.width / 4, temp.y, size.width, size.height), clips);
                    }
                }
                else if (best == Position.Right)
                {
                    // Right Inside anchors on the left edge with the label to its left. Right
                    // Outside anchors on the right edge with the label to its right, clamped to
                    // plotRect.right.
                    if (position == TextPosition.Inside)
                    {
                        labelOpPoint.x = clipRect.left;
                        temp = labelOpPoint.clone();
                        temp.x -= offset;

                        if (temp.x - size.width < plotRect.left)
                        {
                            temp.x = plotRect.left + size.width;
                        }

                        _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - size.width, temp.y - size.height / 4, size.width, size.height), clips);
                    }
                    else
                    {
                        labelOpPoint.x = clipRect.right;
                        temp = labelOpPoint.clone();
                        temp.x += offset;

                        if (temp.x + size.width > plotRect.right)
                        {
                            temp.x = plotRect.right - size.width;
                        }

                        _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x, temp.y - size.height / 4, size.width, size.height), clips);
                    }
                }
                else
                {
                    temp = labelOpPoint.clone();

                    if (temp.x + (size.width / 4) > plotRect.right) // right
                        _textView()._layout(transform, GeometryFactory.buildRectangle(plotRect.right - size.width, temp.y - size.height / 4, size.width, size.height), clips);
                    else if (temp.x - (size.width / 4) < plotRect.left) // left
                        _textView()._layout(transform, GeometryFactory.buildRectangle(plotRect.left, temp.y - size.height / 4, size.width, size.height), clips);
                    else
                        _textView()._layout(transform, GeometryFactory.buildRectangle(temp.x - size.width / 4, temp.y - size.height / 4, size.width, size.height), clips);
                }

                if (_linePosition() == LinePosition.Center) _startPoint = clipRect.center;
                else _startPoint = labelOpPoint;

                _endPoint = temp;
            }
        }
    }

    /// <summary>
    /// Label container for one point view. Its children are the plot-area views from
    /// _getLayoutViews, and it reports the owning point view's Id as its own.
    /// </summary>
    internal class PointLabelsView : LayoutViewBase<IPointView2, ILayoutDefinition>, IPlotLayoutView
    {
        public override string Id() { return _owner.Id(); }
        public PointLabelsView(IPointView2 seriesPointView, ILayoutDefinition drawingSeriesLabel) : base(seriesPointView, drawingSeriesLabel)
        {
            // Each child gets a data source built from the point's data slices through the slices'
            // data-source definition. A null result leaves that child without a loaded source. The
            // same chain is rebuilt on each pass of the loop.
            foreach (IPlotAreaView layoutView in _getLayoutViews())
            {
                var dataSource = seriesPointView._getDataSlices()._getDataSource()._getDataSourceDefinition()._buildDataSourceWithSlices(seriesPointView._getDataSlices());
                if (dataSource != null) layoutView._loadDataSource(dataSource);
            }
        }

        /// <summary>
        /// Reaches the same plot area as _getPlotAreaView, going through _pointView instead of
        /// _owner directly.
        /// </summary>
        public IChartPlot _plotAreaView() { return _pointView()._getPlotView()._getLayoutView()._getPlotAreaView(); }
        public IPointView2 _pointView() { return _owner; }

        protected override void OnLayoutComplete(IChartRenderer transform, IRectangle clipRect, IRenderContext clips)
        {
            // All children lay out into the same clipRect and share one fresh RenderState, not the
            // clips passed in by the caller.
            IRenderContext clipList = new RenderState();
            foreach (IPlotAreaView layoutView in _getLayoutViews())
            {
                layoutView._layout(transform, clipRect, clipList);
            }
        }

        protected override void RenderContent(IChartRenderer transform, IRectangle clipRect, IRenderContext clips)
        {
            // Rendering also gives every child one new shared RenderState. The clipRect and clips
            // passed in are not forwarded.
            IRenderContext clipList = new RenderState();
            foreach (IPlotAreaView layoutView in _getLayoutViews())
            {
                layoutView._render(transform, clipList);
            }
        }

        public override IHitTestResult _hitTest(IPoint2 mousePosition, int zLevel, IPredicate<IHitTestResult> filter)
        {
            // Other z-levels get null at once, without testing the children or the base view.
            if (_zLevel != zLevel) return null;

            IHitTestResult viewHit = null;
            IRectangle rect = _getRectangle();
            // Children are tried only when the mouse lies inside this view's rectangle. They are
            // tried last first, so a later child wins where views overlap. The first non-null hit
            // is returned; otherwise the base hit test decides.
            if (rect != null && rect.contains(mousePosition))
            {
                foreach (IPlotAreaView layoutView in ArrayExtensions.reverse(ArrayExtensions.slice(_getLayoutViews())))
                {
                    viewHit = (layoutView != null) ? layoutView._hitTest(mousePosition, zLevel, filter) : null;
                    if (viewHit != null) return viewHit;
                }
            }
            return base._hitTest(mousePosition, zLevel, filter);
        }
        public override IChartPlot _getPlotAreaView() { return _owner._getPlotView()._getLayoutView()._getPlotAreaView(); }
    }

    /// <summary>
    /// Text and Size are set by the constructor, while location stays null until it is assigned.
    /// </summary>
    internal class LabelBox
    {
        public string Text { get; set; }
        public ISize Size { get; set; }
        public IPoint2 location { get; set; }

        public LabelBox(string text, ISize size)
        {
            this.Text = text;
            this.Size = size;
        }
    }
}
