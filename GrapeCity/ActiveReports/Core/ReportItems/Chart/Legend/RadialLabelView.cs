/*
 * Lays out the data labels of radial chart points and of marker chart points, working out where
 * each label's text box goes and where its connecting line starts and ends. Both layouts measure
 * the text, take the centre of the point's anchor rectangle, and move from there by the label
 * offset. The radial layout moves along the point's scaled angle and turns the text box according
 * to the quadrant the label lands in around the group centre. The marker layout picks a side
 * above, below, left or right of the marker, or centres the label on it. Both keep labels inside
 * the plot's data-labels rectangle (radial does so only on its outward branch) and end by storing
 * _startPoint and _endPoint.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Label for points on a radial (polar) plot: the text is placed along the point's angle,
    /// measured from the centre of its anchor rectangle, and the text box is turned toward or away
    /// from the group centre.
    /// </summary>
    internal class RadialLabelView<TPointView, TLabelModel> : DonutLabelBase<TPointView, TLabelModel> where TPointView : IChartPointView where TLabelModel : DataLabelModel
    {
        public RadialLabelView(TPointView pointView, ITextContent text, TLabelModel options) : base(pointView, text, options)
        {
        }

        /// <summary>
        /// A non-null bounds is handed straight to the base layout; only a null bounds runs the
        /// radial placement, which builds its own anchor from GetAnchorRectangle and ignores the
        /// caller's rectangle.
        /// </summary>
        protected override void LayoutTextView(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            if (bounds != null)
            {
                base.LayoutTextView(renderer, bounds, context);
                return;
            }
            // Every "size / half" below offsets the box from the label point on that axis; the
            // centring cases use it on both axes.
            double half = EmbeddedArrays.GetDouble(24);
            TPointView pointView = PointView;
            CartesianGroupView cartesianGroupView = pointView._getCartesianSeriesView()._getCartesianGroupView();
            bounds = GetAnchorRectangle();
            // Only the outward branch reads this data-labels rectangle, to clamp the text box
            // inside it.
            IRectangle labelsRect = cartesianGroupView._getCartesianPlotView()._getLayoutView()._dataLabelsRectangle();
            // The text is measured with maxWidth and a height limit from the embedded table, and
            // that measured size is used for every box built below.
            ISize size = _measure(renderer, GeometryFactory.buildSize(maxWidth, EmbeddedArrays.GetDouble(31)))._size;
            TLabelModel options = LabelOptions;
            double offset = options.offset;
            // anchor is a copy of the anchor rectangle's centre and is never moved afterwards, so
            // the line start chosen at the end has the same coordinates whichever branch is taken.
            IPoint2 anchor = bounds.center.clone();
            IPoint2 labelPoint = null;
            TextPosition textPosition = _position();
            // This position centres the box on the anchor and ignores the offset, the angle and
            // the data-labels rectangle.
            if ((int)textPosition == EmbeddedArrays.GetInt(2))
            {
                labelPoint = anchor.clone();
                _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y - size.height / half, size.width, size.height), context);
            }
            else
            {
                IPoint2 center = GetGroupCenter();
                // The scaled value is used as the angle; Value throws if GetScaledValue returned
                // null, so the point needs a scaled value here.
                double? value = GetScaledValue();
                double angle = value.Value;
                // radius comes from the vertical axis view cast to IRadialAxisView, taken at that
                // angle, and is only used to resolve an automatic position.
                value = FindTickValue(cartesianGroupView._verticalAxisView() as IRadialAxisView, angle);
                double radius = value.Value;
                // A zero (automatic) position is replaced by the one ChooseTextPosition picks from
                // a trial point placed along the angle.
                if (textPosition == 0)
                {
                    textPosition = ResolveAutoPosition(textPosition, center, angle, radius, size, offset);
                }
                if ((int)textPosition == EmbeddedArrays.GetInt(14))
                {
                    // This branch steps back against the angle's direction by offset, and the box
                    // is laid out with no clamping against the data-labels rectangle.
                    labelPoint = GeometryFactory.buildPoint(anchor.x - MathHelper.cos(angle) * offset, anchor.y - MathHelper.sin(angle) * offset);
                    // The label point's side of the group centre picks which corner of the box
                    // sits on it, so the box grows toward the centre. For example, right of and
                    // below the centre the box lies up and to the left of the point.
                    if (labelPoint.x > center.x)
                    {
                        if (labelPoint.y > center.y)
                        {
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width, labelPoint.y - size.height, size.width, size.height), context);
                        }
                        else if (labelPoint.y < center.y)
                        {
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width, labelPoint.y, size.width, size.height), context);
                        }
                        else
                        {
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width, labelPoint.y - size.height / half, size.width, size.height), context);
                        }
                    }
                    else if (labelPoint.x < center.x)
                    {
                        if (labelPoint.y > center.y)
                        {
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x, labelPoint.y - size.height, size.width, size.height), context);
                        }
                        else if (labelPoint.y < center.y)
                        {
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x, labelPoint.y, size.width, size.height), context);
                        }
                        else
                        {
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x, labelPoint.y - size.height / half, size.width, size.height), context);
                        }
                    }
                    else if (labelPoint.y > center.y)
                    {
                        _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y - size.height, size.width, size.height), context);
                    }
                    else if (labelPoint.y < center.y)
                    {
                        _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y, size.width, size.height), context);
                    }
                    else
                    {
                        _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y - size.height / half, size.width, size.height), context);
                    }
                }
                else
                {
                    // Every other position steps forward along the angle by offset, and the box
                    // grows away from the centre. For example, if cos(angle)·offset is 10 and
                    // sin(angle)·offset is 0, an anchor at (100, 100) gives a label point at (110,
                    // 100).
                    labelPoint = GeometryFactory.buildPoint(anchor.x + MathHelper.cos(angle) * offset, anchor.y + MathHelper.sin(angle) * offset);
                    if (labelPoint.x > center.x)
                    {
                        // Clamp on the right: with right at 200, x at 190 and width 30, 220 passes
                        // 200, so x becomes 170 and the box spans 170 to 200.
                        if (labelPoint.x + size.width > labelsRect.right)
                        {
                            labelPoint.x = labelsRect.right - size.width;
                        }
                        if (labelPoint.y > center.y)
                        {
                            if (labelPoint.y + size.height > labelsRect.bottom)
                            {
                                labelPoint.y = labelsRect.bottom - size.height;
                            }
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x, labelPoint.y, size.width, size.height), context);
                        }
                        else if (labelPoint.y < center.y)
                        {
                            // The box lies above the point here, so the point itself is moved to
                            // top + height, which puts the box's top edge on the rectangle's top.
                            if (labelPoint.y - size.height < labelsRect.top)
                            {
                                labelPoint.y = labelsRect.top + size.height;
                            }
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x, labelPoint.y - size.height, size.width, size.height), context);
                        }
                        else
                        {
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x, labelPoint.y - size.height / half, size.width, size.height), context);
                        }
                    }
                    else if (labelPoint.x < center.x)
                    {
                        // The box lies left of the point, so x is raised to left + width, which
                        // makes the box start exactly at the rectangle's left edge.
                        if (labelPoint.x - size.width < labelsRect.left)
                        {
                            labelPoint.x = labelsRect.left + size.width;
                        }
                        if (labelPoint.y > center.y)
                        {
                            if (labelPoint.y + size.height > labelsRect.bottom)
                            {
                                labelPoint.y = labelsRect.bottom - size.height;
                            }
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width, labelPoint.y, size.width, size.height), context);
                        }
                        else if (labelPoint.y < center.y)
                        {
                            if (labelPoint.y - size.height < labelsRect.top)
                            {
                                labelPoint.y = labelsRect.top + size.height;
                            }
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width, labelPoint.y - size.height, size.width, size.height), context);
                        }
                        else
                        {
                            _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width, labelPoint.y - size.height / half, size.width, size.height), context);
                        }
                    }
                    else if (labelPoint.y > center.y)
                    {
                        if (labelPoint.y + size.height > labelsRect.bottom)
                        {
                            labelPoint.y = labelsRect.bottom - size.height;
                        }
                        _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y, size.width, size.height), context);
                    }
                    else if (labelPoint.y < center.y)
                    {
                        if (labelPoint.y - size.height < labelsRect.top)
                        {
                            labelPoint.y = labelsRect.top + size.height;
                        }
                        _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y - size.height, size.width, size.height), context);
                    }
                    else
                    {
                        _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y - size.height / half, size.width, size.height), context);
                    }
                }
            }
            // One line mode starts the connector at the anchor rectangle's centre and the other at
            // anchor; the line always ends at the label point computed above.
            if ((int)_linePosition() == EmbeddedArrays.GetInt(1))
            {
                _startPoint = bounds.center;
            }
            else
            {
                _startPoint = anchor;
            }
            _endPoint = labelPoint;
        }

        /// <summary>
        /// Returns any non-zero position unchanged. For zero, it places a trial point offset along
        /// the angle from the anchor centre and lets ChooseTextPosition pick a position from that
        /// point, the group centre, radius, angle and text size.
        /// </summary>
        private TextPosition ResolveAutoPosition(TextPosition position, IPoint2 center, double angle, double radius, ISize size, double? offset)
        {
            if (position != 0)
            {
                return position;
            }
            // A missing offset falls back to a default from the embedded table.
            if (!offset.HasValue)
            {
                offset = EmbeddedArrays.GetDouble(0);
            }
            IPoint2 origin = GetAnchorRectangle().center;
            double x = origin.x + MathHelper.cos(angle) * offset.Value;
            double y = origin.y + MathHelper.sin(angle) * offset.Value;
            return ChooseTextPosition(x, y, center, radius, angle, size);
        }

        /// <summary>
        /// Gives the point's value on its axis scale. With swapped axes it scales the x-value index
        /// on the x axis; otherwise it scales the display value on the y axis, or returns null when
        /// the point has no display value.
        /// </summary>
        private double? GetScaledValue()
        {
            TPointView pointView = PointView;
            CartesianGroupView cartesianGroupView = pointView._getCartesianSeriesView()._getCartesianGroupView();
            if (pointView._getSwapAxes())
            {
                return cartesianGroupView._xAxisView()._scaleModel._value(pointView._getXValueIndex());
            }
            IPreviousValue displayValue = pointView._getDisplayValue();
            if (displayValue != null)
            {
                return cartesianGroupView._yAxisView()._scaleModel._value(displayValue.value);
            }
            return null;
        }

        /// <summary>
        /// Centre of the point's group, taken from CenterX and CenterY of the group view; it is the
        /// reference for every quadrant test in the radial layout.
        /// </summary>
        private IPoint2 GetGroupCenter()
        {
            TPointView pointView = PointView;
            CartesianGroupView cartesianGroupView = pointView._getCartesianSeriesView()._getCartesianGroupView();
            return GeometryFactory.buildPoint(cartesianGroupView.CenterX(), cartesianGroupView.CenterY());
        }
    }

    /// <summary>
    /// Label for marker points: with a zero placement it puts the text beside the marker on a side
    /// chosen from the value's sign, axis reversal and axis swap; any other placement goes to the
    /// base layout.
    /// </summary>
    internal class MarkerLabelView<TPointView, TLabelModel> : LabelBase<TPointView, TLabelModel> where TPointView : IChartPointView where TLabelModel : DataLabelModel
    {
        public MarkerLabelView(TPointView pointView, ITextContent text, TLabelModel options) : base(pointView, text, options)
        {
        }

        /// <summary>
        /// Maps a text position and placement to a side of the marker. The centring text position
        /// always yields one fixed side, and non-zero placements are left to the base class.
        /// </summary>
        protected override Position ResolvePosition(TextPosition textPosition, Placement placement)
        {
            if ((int)textPosition == EmbeddedArrays.GetInt(2))
            {
                return (Position)EmbeddedArrays.GetInt(19);
            }
            // isPositive and reversed act together: a positive value on a reversed axis gets the
            // same side as a negative value on a normal one. Swapped axes choose between two
            // horizontal-style results, and unswapped axes between two vertical-style ones.
            if (placement == 0)
            {
                TPointView pointView = PointView;
                bool isPositive = pointView._isPositive();
                bool reversed = pointView._reversed();
                if (pointView._getSwapAxes())
                {
                    if (isPositive)
                    {
                        return reversed ? (Position)EmbeddedArrays.GetInt(0) : (Position)EmbeddedArrays.GetInt(2);
                    }
                    return reversed ? (Position)EmbeddedArrays.GetInt(2) : (Position)EmbeddedArrays.GetInt(0);
                }
                if (isPositive)
                {
                    return reversed ? (Position)EmbeddedArrays.GetInt(14) : (Position)EmbeddedArrays.GetInt(1);
                }
                return reversed ? (Position)EmbeddedArrays.GetInt(1) : (Position)EmbeddedArrays.GetInt(14);
            }
            return base.ResolvePosition(textPosition, placement);
        }

        /// <summary>
        /// For a zero placement it resolves a side, moves the anchor to the matching edge of the
        /// anchor rectangle, steps offset further out (or in), and clamps the box to the
        /// data-labels rectangle on the axis it moved along.
        /// </summary>
        protected override void LayoutTextView(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            TLabelModel options = LabelOptions;
            Placement placement = options.placement;
            if (placement != 0)
            {
                base.LayoutTextView(renderer, bounds, context);
                return;
            }
            double half = EmbeddedArrays.GetDouble(24);
            TextPosition textPosition = _position();
            TPointView pointView = PointView;
            IPlotView plotView = pointView._getPlotView();
            // The side is resolved from the unresolved text position; a zero text position is
            // replaced afterward by FitTextPosition, which tests the label against the plot
            // rectangle.
            Position position = ResolvePosition(textPosition, placement);
            bounds = GetAnchorRectangle();
            IRectangle labelsRect = plotView._getLayoutView()._dataLabelsRectangle();
            ISize size = _measure(renderer, GeometryFactory.buildSize(maxWidth, EmbeddedArrays.GetDouble(31)))._size;
            options = LabelOptions;
            double offset = options.offset;
            IPoint2 anchor = bounds.center.clone();
            IPoint2 labelPoint = null;
            if (textPosition == 0)
            {
                textPosition = FitTextPosition(position, size, plotView._rectangle(), offset);
            }
            // outside flips each side: the first two sides put the label on the opposite vertical
            // edge when it is set, and position zero and the next side put it on the opposite
            // horizontal edge.
            bool outside = (int)textPosition == EmbeddedArrays.GetInt(14);
            if ((int)position == EmbeddedArrays.GetInt(1))
            {
                if (outside)
                {
                    // Below the marker: with bottom at 100 and offset 5 the point is at 105. A
                    // height of 20 against a rectangle bottom of 120 gives 125, so y becomes 100
                    // and the box spans 100 to 120.
                    anchor.y = bounds.bottom;
                    labelPoint = anchor.clone();
                    labelPoint.y += offset;
                    if (labelPoint.y + size.height > labelsRect.bottom)
                    {
                        labelPoint.y = labelsRect.bottom - size.height;
                    }
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y, size.width, size.height), context);
                }
                else
                {
                    // Above the marker: the box sits over the point, so the clamp lifts the point
                    // to top + height so the box's top edge stays on the rectangle.
                    anchor.y = bounds.top;
                    labelPoint = anchor.clone();
                    labelPoint.y -= offset;
                    if (labelPoint.y - size.height < labelsRect.top)
                    {
                        labelPoint.y = labelsRect.top + size.height;
                    }
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y - size.height, size.width, size.height), context);
                }
            }
            else if ((int)position == EmbeddedArrays.GetInt(14))
            {
                if (outside)
                {
                    anchor.y = bounds.top;
                    labelPoint = anchor.clone();
                    labelPoint.y -= offset;
                    if (labelPoint.y - size.height < labelsRect.top)
                    {
                        labelPoint.y = labelsRect.top + size.height;
                    }
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y - size.height, size.width, size.height), context);
                }
                else
                {
                    anchor.y = bounds.bottom;
                    labelPoint = anchor.clone();
                    labelPoint.y += offset;
                    if (labelPoint.y + size.height > labelsRect.bottom)
                    {
                        labelPoint.y = labelsRect.bottom - size.height;
                    }
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y, size.width, size.height), context);
                }
            }
            else if (position == 0)
            {
                if (outside)
                {
                    anchor.x = bounds.right;
                    labelPoint = anchor.clone();
                    labelPoint.x += offset;
                    if (labelPoint.x + size.width > labelsRect.right)
                    {
                        labelPoint.x = labelsRect.right - size.width;
                    }
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x, labelPoint.y - size.height / half, size.width, size.height), context);
                }
                else
                {
                    anchor.x = bounds.left;
                    labelPoint = anchor.clone();
                    labelPoint.x -= offset;
                    if (labelPoint.x - size.width < labelsRect.left)
                    {
                        labelPoint.x = labelsRect.left + size.width;
                    }
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width, labelPoint.y - size.height / half, size.width, size.height), context);
                }
            }
            else if ((int)position == EmbeddedArrays.GetInt(2))
            {
                if (outside)
                {
                    anchor.x = bounds.left;
                    labelPoint = anchor.clone();
                    labelPoint.x -= offset;
                    if (labelPoint.x - size.width < labelsRect.left)
                    {
                        labelPoint.x = labelsRect.left + size.width;
                    }
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width, labelPoint.y - size.height / half, size.width, size.height), context);
                }
                else
                {
                    anchor.x = bounds.right;
                    labelPoint = anchor.clone();
                    labelPoint.x += offset;
                    if (labelPoint.x + size.width > labelsRect.right)
                    {
                        labelPoint.x = labelsRect.right - size.width;
                    }
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x, labelPoint.y - size.height / half, size.width, size.height), context);
                }
            }
            else
            {
                // Any other side centres the box on the anchor; only horizontal overflow is
                // corrected, by pinning the box's right or left edge to the rectangle's edge, and
                // vertical overflow is left as it is.
                labelPoint = anchor.clone();
                if (labelPoint.x + size.width / half > labelsRect.right)
                {
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelsRect.right - size.width, labelPoint.y - size.height / half, size.width, size.height), context);
                }
                else if (labelPoint.x - size.width / half < labelsRect.left)
                {
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelsRect.left, labelPoint.y - size.height / half, size.width, size.height), context);
                }
                else
                {
                    _textView()._layout(renderer, GeometryFactory.buildRectangle(labelPoint.x - size.width / half, labelPoint.y - size.height / half, size.width, size.height), context);
                }
            }
            // As in the radial label, the line mode picks the anchor rectangle's centre or the
            // moved anchor edge as the line's start, and the end is the label point.
            if ((int)_linePosition() == EmbeddedArrays.GetInt(1))
            {
                _startPoint = bounds.center;
            }
            else
            {
                _startPoint = anchor;
            }
            _endPoint = labelPoint;
        }

        /// <summary>
        /// Runs layout with no bounds and a new render state before drawing, so the marker
        /// placement above is recomputed every time the label is rendered.
        /// </summary>
        protected override void RenderLabel(IChartRenderer renderer, IRenderContext context)
        {
            _layout(renderer, null, new RenderState());
            // A label is skipped only when a data-label clip rectangle exists and the label
            // reports not visible; with no clip rectangle it is always passed on to the base
            // renderer.
            if (context._dataLabelClipRectangle != null && !_isVisible())
            {
                return;
            }
            base.RenderLabel(renderer, context);
        }
    }
}
