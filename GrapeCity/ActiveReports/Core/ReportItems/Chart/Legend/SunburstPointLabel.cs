/*
 * Lays out the text of a data label for one sunburst segment and records the two ends of its
 * connector line. LayoutTextView reads the segment's centre, radii and angles from the point view
 * and measures the text. It resolves an Auto position through _getTryedTextPosition, then places
 * the text rectangle in one of three ways: centred midway across the ring, tucked just inside the
 * outer edge, or outside the edge and clamped to the plot's data-label rectangle. The chosen
 * anchor becomes _endPoint, and _startPoint comes from the segment's mid-ring or outer edge
 * depending on the label line position.
 */
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SunburstPointLabel<TViewModel, TModel> : DataLabelViewBase2<TViewModel, TModel>
        where TViewModel : DataPointView
        where TModel : DataLabelModel
    {
        public SunburstPointLabel(TViewModel pointView, ITextContent @operator, TModel model) : base(pointView, @operator, model) { }

        /// <summary>
        /// Gives LayoutTextView typed access to the point view, which supplies every centre, radius
        /// and angle used in the layout.
        /// </summary>
        public DataPointView _sunburstPointView()
        {
            return (DataPointView)PointView;
        }

        /// <summary>
        /// Only Auto is decided here. It probes a point offset beyond the outer radius along the
        /// angle and asks whether a label placed there would still fit. For example, with centre
        /// (100,100), angle 0, radius 50, offset 10 and text width 40, the probe x is 160 and is
        /// pushed to 200; the result is Outside only if the rectangle's right edge is at least 200.
        /// </summary>
        private TextPosition _getTryedTextPosition(TextPosition textPosition,
            IPoint2 center,
            double angle,
            double radius,
            ISize textSize,
            double offset,
            IRectangle dataLabelRectangle)
        {
            double y = 0;
            if (textPosition == TextPosition.Auto)
            {
                var x = center.x + MathHelper.cos(angle) * (offset + radius);
                y = center.y + MathHelper.sin(angle) * (offset + radius);
                // Push the probe outward by the full text size on each axis, so the test checks
                // the label's far corner; a coordinate equal to the centre's is left unmoved.
                if (x > center.x)
                {
                    x += textSize.width;
                }
                else if (x < center.x)
                {
                    x -= textSize.width;
                }
                if (y > center.y)
                {
                    y += textSize.height;
                }
                else if (y < center.y)
                {
                    y -= textSize.height;
                }
                // The containment test is inclusive on every edge; if the far corner falls outside
                // the data-label rectangle, the label falls back to InsideBase.
                if (x >= dataLabelRectangle.left && x <= dataLabelRectangle.right && y >= dataLabelRectangle.top && y <= dataLabelRectangle.bottom)
                {
                    return TextPosition.Outside;
                }
                return TextPosition.InsideBase;
            }
            // Every position other than Auto is returned unchanged.
            return textPosition;
        }

        protected override void LayoutTextView(IChartRenderer layoutContext, IRectangle pointRect, IRenderContext renderPage)
        {
            // A hidden label returns before anything is measured, so this call leaves _startPoint
            // and _endPoint untouched.
            if (!_isVisible())
            {
                return;
            }

            var pointView = _sunburstPointView();
            // The Outside branch clamps labels to this rectangle, and the Auto test checks against
            // it.
            var dataLabelRectangle = ((pointView._getPlotView() as ChartContext2)._getLayoutView()._dataLabelsRectangle());
            // Text is measured within maxWidth and a fixed height limit; only the resulting size
            // is used.
            var size = _measure(layoutContext, GeometryFactory.buildSize(maxWidth, EmbeddedArrays.GetDouble(31)))._size;
            var center = pointView._getCenter();
            var offset = LabelOptions.offset;
            var position = _position();
            // The label sits on the ray through the segment's middle angle; for example, start 0.5
            // and sweep 1 give 1.
            var middleAngle = (pointView._getStartAngle()) + pointView._getSweepAngle() / 2;
            var outerRadius = pointView._getRadius();
            double radius;
            IPoint2 startPoint = null;
            IPoint2 pt = null;
            if (position != TextPosition.Inside)
            {
                if (position == TextPosition.Auto)
                {
                    // After this, position is InsideBase or Outside whenever it started as Auto.
                    position = _getTryedTextPosition(position, center, middleAngle, outerRadius, size, offset, dataLabelRectangle);
                }
                // This is where the middle ray meets the outer edge; it becomes the line start
                // when the line position is not Auto.
                startPoint = GeometryFactory.buildPoint(center.x + MathHelper.cos(middleAngle) * outerRadius, center.y + MathHelper.sin(middleAngle) * outerRadius);
                // For InsideBase the anchor is pulled in by offset from the outer edge. The
                // rectangle is then placed so that it extends from the anchor toward the centre.
                if (position == TextPosition.InsideBase)
                {
                    radius = outerRadius - offset;
                    pt = GeometryFactory.buildPoint(center.x + MathHelper.cos(middleAngle) * radius, center.y + MathHelper.sin(middleAngle) * radius);
                    // The quadrant decides which corner of the text sits on the anchor. For
                    // example, pt (150,130) with centre (100,100) and size 40x20 gives the
                    // rectangle (110,110,40,20), whose right-bottom corner is at pt.
                    if (pt.x > center.x)
                    {
                        if (pt.y > center.y)
                        {
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width, pt.y - size.height, size.width, size.height), renderPage);
                        }
                        else if (pt.y < center.y)
                        {
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width, pt.y, size.width, size.height), renderPage);
                        }
                        else
                        {
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width, pt.y - size.height / 2, size.width, size.height), renderPage);
                        }
                    }
                    else if (pt.x < center.x)
                    {
                        if (pt.y > center.y)
                        {
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x, pt.y - size.height, size.width, size.height), renderPage);
                        }
                        else if (pt.y < center.y)
                        {
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x, pt.y, size.width, size.height), renderPage);
                        }
                        else
                        {
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x, pt.y - size.height / 2, size.width, size.height), renderPage);
                        }
                    }
                    else if (pt.y > center.y)
                    {
                        _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width / 2, pt.y - size.height, size.width, size.height), renderPage);
                    }
                    else if (pt.y < center.y)
                    {
                        _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width / 2, pt.y, size.width, size.height), renderPage);
                    }
                    else
                    {
                        _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width / 2, pt.y - size.height / 2, size.width, size.height), renderPage);
                    }
                }
                else
                {
                    // Every position that is not InsideBase, Outside included, pushes the anchor
                    // out by offset. The rectangle then extends away from the centre.
                    radius = outerRadius + offset;
                    pt = GeometryFactory.buildPoint(center.x + MathHelper.cos(middleAngle) * radius, center.y + MathHelper.sin(middleAngle) * radius);
                    if (pt.x > center.x)
                    {
                        // The clamp changes pt itself, so the connector end follows the moved
                        // label. For example, right 300, pt.x 280 and width 40 move pt.x to 260.
                        if (pt.x + size.width > dataLabelRectangle.right)
                        {
                            pt.x = dataLabelRectangle.right - size.width;
                        }
                        if (pt.y > center.y)
                        {
                            if (pt.y + size.height > dataLabelRectangle.bottom)
                            {
                                pt.y = dataLabelRectangle.bottom - size.height;
                            }
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x, pt.y, size.width, size.height), renderPage);
                        }
                        else if (pt.y < center.y)
                        {
                            // Here the rectangle spans pt.y - height to pt.y, so setting pt.y to
                            // top + height puts the rectangle's top edge on the data-label
                            // rectangle's top.
                            if (pt.y - size.height < dataLabelRectangle.top)
                            {
                                pt.y = dataLabelRectangle.top + size.height;
                            }
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x, pt.y - size.height, size.width, size.height), renderPage);
                        }
                        else
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x, pt.y - size.height / 2, size.width, size.height), renderPage);
                    }
                    else if (pt.x < center.x)
                    {
                        // On this side the rectangle spans pt.x - width to pt.x, so setting pt.x
                        // to left + width puts its left edge on the rectangle's left.
                        if (pt.x - size.width < dataLabelRectangle.left)
                        {
                            pt.x = dataLabelRectangle.left + size.width;
                        }
                        if (pt.y > center.y)
                        {
                            if (pt.y + size.height > dataLabelRectangle.bottom)
                            {
                                pt.y = dataLabelRectangle.bottom - size.height;
                            }
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width, pt.y, size.width, size.height), renderPage);
                        }
                        else if (pt.y < center.y)
                        {
                            if (pt.y - size.height < dataLabelRectangle.top)
                            {
                                pt.y = dataLabelRectangle.top + size.height;
                            }
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width, pt.y - size.height, size.width, size.height), renderPage);
                        }
                        else
                            _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width, pt.y - size.height / 2, size.width, size.height), renderPage);
                    }
                    else if (pt.y > center.y)
                    {
                        // An anchor directly in line with the centre is only clamped vertically,
                        // and its text is centred horizontally on it.
                        if (pt.y + size.height > dataLabelRectangle.bottom)
                        {
                            pt.y = dataLabelRectangle.bottom - size.height;
                        }
                        _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width / 2, pt.y, size.width, size.height), renderPage);
                    }
                    else if (pt.y < center.y)
                    {
                        if (pt.y - size.height < dataLabelRectangle.top)
                        {
                            pt.y = dataLabelRectangle.top + size.height;
                        }
                        _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width / 2, pt.y - size.height, size.width, size.height), renderPage);
                    }
                    else
                        _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width / 2, pt.y - size.height / 2, size.width, size.height), renderPage);
                }
            }
            else
            {
                // For Inside, the anchor is midway across the ring; for example, inner 40 and
                // outer 100 give a radius of 70.
                radius = pointView._getInnerRadius() + (pointView._getRadius() - pointView._getInnerRadius()) / 2;
                startPoint = GeometryFactory.buildPoint(center.x + MathHelper.cos(middleAngle) * radius, center.y + MathHelper.sin(middleAngle) * radius);
                pt = startPoint.clone();
                // The location is stored as a fresh point, so later changes to pt do not reach it;
                // the middle angle is also recorded as the text angle.
                _setTextLocation(GeometryFactory.buildPoint(pt.x, pt.y));
                _setTextAngle(middleAngle);
                _textView()._layout(layoutContext, GeometryFactory.buildRectangle(pt.x - size.width / 2, pt.y - size.height / 2, size.width, size.height), renderPage);
            }

            // In Auto mode the line starts at mid-ring. Otherwise it starts at startPoint: the
            // outer edge for the outer branches, or the mid-ring for Inside.
            if (_linePosition() == LabelLinePosition.Auto)
            {
                radius = pointView._getInnerRadius() + (pointView._getRadius() - pointView._getInnerRadius()) / 2;
                _startPoint = GeometryFactory.buildPoint(center.x + MathHelper.cos(middleAngle) * radius, center.y + MathHelper.sin(middleAngle) * radius);
            }
            else
            {
                _startPoint = startPoint;
            }
            // The line ends at the anchor, after any clamping.
            _endPoint = pt;
        }
    }
}
