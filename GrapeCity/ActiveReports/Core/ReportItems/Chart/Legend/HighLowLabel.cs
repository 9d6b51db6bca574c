/*
 * Lays out a data label for a point view that has both a highLowStart and a highLowEnd, and hides
 * the label otherwise. LayoutLabel measures the text. ResolveTextPosition turns the requested
 * position, placement and offset sign into Center, Inside or Outside. LayoutText then computes an
 * anchor, an end point moved by the offset and a text center, clamps them to the plot's data-label
 * rectangle, and lays out the text view. The fit checks treat smaller y as nearer the top and
 * smaller x as nearer the left.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using DvOptions = GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Renders data labels for HLOC point
    /// </summary>
    internal class HighLowLabel<TPoint, TLabel> : LabelBase<TPoint, TLabel> where TPoint : IHighLowSource where TLabel : DataLabelModel
    {
        public HighLowLabel(TPoint point, ITextContent content, TLabel label) : base(point, content, label)
        {
        }
        /// <summary>
        /// Both points are required because the Top and Bottom layouts anchor on highLowStart or
        /// highLowEnd; when either is missing, the label stays hidden whatever the base decides.
        /// </summary>
        override public bool _isVisible()
        {
            if (!HasHighLowPoints())
            {
                return false;
            }
            return base._isVisible();
        }
        /// <summary>
        /// True only when the point view returns non-null values for both highLowStart and
        /// highLowEnd.
        /// </summary>
        private bool HasHighLowPoints()
        {
            var point = PointView;
            var start = point._getHighLowStart();
            var end = point._getHighLowEnd();
            if (start == null)
            {
                return false;
            }
            return end != null;
        }
        protected override void LayoutLabel(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            // This is the same guard as _isVisible, so layout never reads a missing start or end
            // point.
            if (!HasHighLowPoints())
            {
                return;
            }
            TPoint point = PointView;
            CartesianPlotView3 plotView = point._getPlotView() as CartesianPlotView3;
            // The bounds argument is overwritten with the point's own bounds, and only those are
            // used from here on.
            bounds = GetPointBounds();
            IRectangle labelsRectangle = plotView._getLayoutView()._dataLabelsRectangle();
            // The text is measured with maxWidth as the width limit and a height limit taken from
            // EmbeddedArrays; the measured size drives every fit check and clamp below.
            ISize size = _measure(renderer, GeometryFactory.buildSize(maxWidth, EmbeddedArrays.GetDouble(31)))._size;
            TLabel label = LabelOption;
            double offset = label.offset;
            DvOptions.TextPosition position = this._position();
            label = LabelOption;
            DvOptions.Placement placement = label.placement;
            // Position resolution tests fit against the whole plot rectangle, while LayoutText
            // clamps against the layout view's data-label rectangle.
            DvOptions.TextPosition resolvedPosition = ResolveTextPosition(position, placement, bounds, plotView._rectangle(), offset, size);
            LayoutText(renderer, context, resolvedPosition, placement, offset, size, labelsRectangle);
        }
        /// <summary>
        /// Maps the requested position to a concrete one. Center stays Center. Inside, and every
        /// position other than Center or Auto, keep their side for a zero or positive offset and
        /// swap sides for a negative one. The swap is needed because LayoutText always moves by the
        /// absolute offset, so the sign can only be expressed by flipping the side.
        /// </summary>
        private DvOptions.TextPosition ResolveTextPosition(DvOptions.TextPosition position, DvOptions.Placement placement, IRectangle pointBounds, IRectangle plotRectangle, double offset, ISize size)
        {
            if (position == DvOptions.TextPosition.Center)
            {
                return DvOptions.TextPosition.Center;
            }
            // Auto picks the side that fits. It prefers Outside for a non-negative offset and
            // Inside for a negative one, and switches to the other side when the text would cross
            // the plot edge in the preferred direction.
            if (position == DvOptions.TextPosition.Auto)
            {
                // negative keeps the sign before offset is made absolute for the edge tests.
                bool negative = offset < 0;
                if (offset < 0)
                {
                    offset = -offset;
                }
                TPoint point = PointView;
                IReadOnlyPoint start = point._getHighLowStart();
                IPoint2 center = pointBounds.center;
                switch (placement)
                {
                    // Example for Top with offset 5, text height 12, highLowStart.y 10 and plot
                    // top 0: 10 - 5 - 12 = -7 lies above the top, so the label goes Inside instead
                    // of Outside.
                    case DvOptions.Placement.Auto:
                    case DvOptions.Placement.Top:
                        if (negative)
                        {
                            if (start.y + offset + size.height > plotRectangle.bottom)
                            {
                                return DvOptions.TextPosition.Outside;
                            }
                            return DvOptions.TextPosition.Inside;
                        }
                        if (start.y - offset - size.height < plotRectangle.top)
                        {
                            return DvOptions.TextPosition.Inside;
                        }
                        return DvOptions.TextPosition.Outside;
                    // Bottom mirrors Top. For a non-negative offset it prefers Outside unless the
                    // text would run past the plot bottom.
                    case DvOptions.Placement.Bottom:
                        if (negative)
                        {
                            if (start.y - offset - size.height < plotRectangle.top)
                            {
                                return DvOptions.TextPosition.Outside;
                            }
                            return DvOptions.TextPosition.Inside;
                        }
                        if (start.y + offset + size.height > plotRectangle.bottom)
                        {
                            return DvOptions.TextPosition.Inside;
                        }
                        return DvOptions.TextPosition.Outside;
                    // Left and Right test horizontal room from the bounds center x, using the
                    // measured width.
                    case DvOptions.Placement.Left:
                        if (negative)
                        {
                            if (center.x + offset + size.width > plotRectangle.right)
                            {
                                return DvOptions.TextPosition.Outside;
                            }
                            return DvOptions.TextPosition.Inside;
                        }
                        if (center.x - offset - size.width < plotRectangle.left)
                        {
                            return DvOptions.TextPosition.Inside;
                        }
                        return DvOptions.TextPosition.Outside;
                    case DvOptions.Placement.Right:
                        if (negative)
                        {
                            if (center.x - offset - size.width < plotRectangle.left)
                            {
                                return DvOptions.TextPosition.Outside;
                            }
                            return DvOptions.TextPosition.Inside;
                        }
                        if (center.x + offset + size.width > plotRectangle.right)
                        {
                            return DvOptions.TextPosition.Inside;
                        }
                        return DvOptions.TextPosition.Outside;
                }
                // Any other placement returns Auto. LayoutText treats Auto as not Inside, but it
                // has no case for such a placement, so the text stays at the bounds center.
                return DvOptions.TextPosition.Auto;
            }
            // An explicit Inside becomes Outside for a negative offset. The final branch does the
            // reverse for Outside and for every other remaining position.
            if (position == DvOptions.TextPosition.Inside)
            {
                if (offset < 0)
                {
                    return DvOptions.TextPosition.Outside;
                }
                return DvOptions.TextPosition.Inside;
            }
            if (offset < 0)
            {
                return DvOptions.TextPosition.Inside;
            }
            return DvOptions.TextPosition.Outside;
        }
        /// <summary>
        /// Computes three points: startPoint, the anchor on the point; endPoint, the anchor moved
        /// by the absolute offset; and textCenter. The text is kept within labelsRectangle only
        /// along the axis it moves on.
        /// </summary>
        private void LayoutText(IChartRenderer renderer, IRenderContext context, DvOptions.TextPosition position, DvOptions.Placement placement, double offset, ISize size, IRectangle labelsRectangle)
        {
            IRectangle pointBounds = this.GetPointBounds();
            TPoint point = PointView;
            IReadOnlyPoint highLowStart = point._getHighLowStart();
            point = PointView;
            IReadOnlyPoint highLowEnd = point._getHighLowEnd();
            // All three points start at the bounds center, and each branch overwrites only the
            // coordinates it controls.
            IPoint2 endPoint = pointBounds.center;
            IPoint2 startPoint = pointBounds.center;
            IPoint2 textCenter = pointBounds.center;
            // Center clamps only horizontally. The text keeps the bounds center y and is shifted
            // so that half its width stays inside labelsRectangle.
            if (position == DvOptions.TextPosition.Center)
            {
                if (textCenter.x + size.width / 2 > labelsRectangle.right)
                {
                    textCenter.x = labelsRectangle.right - size.width / 2;
                }
                else if (textCenter.x - size.width / 2 < labelsRectangle.left)
                {
                    textCenter.x = labelsRectangle.left + size.width / 2;
                }
            }
            else
            {
                // Only Inside, Outside, or Auto from an unlisted placement reach this branch. The
                // side is held in inside, so the offset's sign can be dropped.
                bool inside = position == DvOptions.TextPosition.Inside;
                if (offset < 0)
                {
                    offset = -offset;
                }
                switch (placement)
                {
                    case DvOptions.Placement.Auto:
                    case DvOptions.Placement.Top:
                    case DvOptions.Placement.Bottom:
                        {
                            // Auto placement is laid out as Top and anchors at highLowStart.y;
                            // Bottom anchors at highLowEnd.y.
                            bool top = placement == DvOptions.Placement.Auto || placement == DvOptions.Placement.Top;
                            if (top)
                            {
                                startPoint.y = highLowStart.y;
                                endPoint.y = highLowStart.y;
                            }
                            else
                            {
                                startPoint.y = highLowEnd.y;
                                endPoint.y = highLowEnd.y;
                            }
                            // Top with Inside, or Bottom with Outside, moves down by the offset;
                            // the other two combinations move up. Example: Top, Outside, anchor y
                            // 100, offset 5, height 12 gives endPoint.y 95, text spanning 83 to 95
                            // and textCenter.y 89, provided 83 is not above labelsRectangle.top.
                            if (top == inside)
                            {
                                endPoint.y += offset;
                                // If the text would run past the bottom of labelsRectangle,
                                // endPoint is pulled back so the text's far edge sits exactly on
                                // that bottom.
                                if (endPoint.y + size.height > labelsRectangle.bottom)
                                {
                                    endPoint.y = labelsRectangle.bottom - size.height;
                                }
                                textCenter.y = endPoint.y + size.height / 2;
                            }
                            else
                            {
                                endPoint.y -= offset;
                                if (endPoint.y - size.height < labelsRectangle.top)
                                {
                                    endPoint.y = labelsRectangle.top + size.height;
                                }
                                textCenter.y = endPoint.y - size.height / 2;
                            }
                            break;
                        }
                    case DvOptions.Placement.Left:
                    case DvOptions.Placement.Right:
                        {
                            // Left anchors at the bounds left edge and uses the openStart y when
                            // present; Right anchors at the right edge and uses the closeStart y.
                            // Without those points the y stays at the bounds center.
                            bool left = placement == DvOptions.Placement.Left;
                            if (left)
                            {
                                startPoint.x = pointBounds.left;
                                endPoint.x = startPoint.x;
                                point = PointView;
                                if (point._getOpenStart() != null)
                                {
                                    point = PointView;
                                    startPoint.y = point._getOpenStart().y;
                                    endPoint.y = startPoint.y;
                                    textCenter.y = startPoint.y;
                                }
                            }
                            else
                            {
                                startPoint.x = pointBounds.right;
                                endPoint.x = startPoint.x;
                                point = PointView;
                                if (point._getCloseStart() != null)
                                {
                                    point = PointView;
                                    startPoint.y = point._getCloseStart().y;
                                    endPoint.y = startPoint.y;
                                    textCenter.y = startPoint.y;
                                }
                            }
                            // Left with Inside, or Right with Outside, moves right by the offset;
                            // the other two combinations move left. The result is clamped to
                            // labelsRectangle in the same way as the vertical case.
                            if (inside == left)
                            {
                                endPoint.x += offset;
                                if (endPoint.x + size.width > labelsRectangle.right)
                                {
                                    endPoint.x = labelsRectangle.right - size.width;
                                }
                                textCenter.x = endPoint.x + size.width / 2;
                            }
                            else
                            {
                                endPoint.x -= offset;
                                if (endPoint.x - size.width < labelsRectangle.left)
                                {
                                    endPoint.x = labelsRectangle.left + size.width;
                                }
                                textCenter.x = endPoint.x - size.width / 2;
                            }
                            break;
                        }
                }
            }
            // _startPoint and _endPoint are set on every layout, including Center, where both stay
            // at the bounds center.
            _startPoint = startPoint;
            _endPoint = endPoint;
            // The text view receives a rectangle of the measured size, centered on textCenter.
            this._textView()._layout(renderer, GeometryFactory.buildRectangle(textCenter.x - size.width / 2, textCenter.y - size.height / 2, size.width, size.height), context);
        }
    }
}
