/*
 * Lays out one bar-style point as a four-cornered funnel shape. It measures the point's x and y
 * domain ranges against the group's axis scales to get pixel positions for a bar edge and a
 * whisker edge. It takes the whisker height from the preceding visible point view when there is
 * one. It then writes the corners into the base shape's properties and adds itself to the plot's
 * visual views. When the domain data is missing, NaN or negative in span, it only sets visibility.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarPointView : FunnelShape
    {
        public BarPointView(ICartesianSeriesView viewOwner, CartesianPointData item, int index)
            : base(viewOwner, item, index)
        {
        }

        /// <summary>
        /// Takes the bar width from the owning plot view, which is expected to be a BarPlotView.
        /// </summary>
        protected override double __n2cc80beabc2f430b2bac018e()
        {
            return (_getPlotView() as BarPlotView)._barWidth();
        }

        /// <summary>
        /// Recreates the background shape first, then either builds full geometry or only sets
        /// `_visible`, depending on the domain checks below.
        /// </summary>
        protected override void ResetLayoutData(IChartRenderer xAxis, IRenderContext yAxis)
        {
            backgroundShape = CreateBackgroundShape();
            IFunnelLayout prevView = null;

            // Walks the plot's point views in order and stops at this one. `prevView` ends as the
            // view just before it, cast with `as`, so it is null when this view comes first or its
            // predecessor is not an IFunnelLayout.
            foreach (var view in GetCartesianPlotView()._getCartesianPointViews())
            {
                if (view == this)
                {
                    break;
                }
                prevView = view as IFunnelLayout;
            }

            var candlestickChartView = this;

            var xDomainVal = candlestickChartView._getXDomainValues(default(double?));
            var yDomainVal = candlestickChartView._getYDomainValues();

            // Geometry is built only when all four domain bounds exist and none is NaN; otherwise
            // control falls to the final visibility assignment.
            if (xDomainVal.Minimum != null &&
                xDomainVal.Maximum != null &&
                yDomainVal.Minimum != null &&
                yDomainVal.Maximum != null &&
                !NumberUtil.isNaN(xDomainVal.Minimum) &&
                !NumberUtil.isNaN(xDomainVal.Maximum) &&
                !NumberUtil.isNaN(yDomainVal.Minimum) &&
                !NumberUtil.isNaN(yDomainVal.Maximum))
            {
                var min = HashHelper._toNonNullNumber(xDomainVal.Minimum, EmbeddedArrays.GetDouble(0));
                var max = HashHelper._toNonNullNumber(xDomainVal.Maximum, EmbeddedArrays.GetDouble(0));
                // Places the point at the x-domain minimum plus a fixed share of the x span.
                _setXPos(min + (max - min) / EmbeddedArrays.GetDouble(24));
                var view = GetCartesianGroupView();
                var xView = view._xAxisView();
                var yView = view._yAxisView();
                // Missing axis scale bounds fall back to a stored constant, so the arithmetic
                // below never sees null.
                var yViewMax = yView._scaleModel._maximum ?? EmbeddedArrays.GetDouble(0);
                var yViewMin = yView._scaleModel._minimum ?? EmbeddedArrays.GetDouble(0);
                var maxY = yDomainVal.Maximum ?? EmbeddedArrays.GetDouble(0);
                var minY = yDomainVal.Minimum ?? EmbeddedArrays.GetDouble(0);
                // `middle` is offset from the axis minimum by a share of the axis range, and
                // `absoluteVal` is the same share of this point's own y span. The bounds are
                // placed symmetrically around `middle`.
                var middle = (yViewMax - yViewMin) / EmbeddedArrays.GetDouble(24) + yViewMin;
                var absoluteVal = (maxY - minY) / EmbeddedArrays.GetDouble(24);

                // A positive span gives full geometry, a zero span gives visibility with no new
                // corners, and a negative span falls through.
                if (absoluteVal > EmbeddedArrays.GetDouble(0))
                {
                    var upperBoundValue = middle + absoluteVal;
                    var lowerBoundValue = middle - absoluteVal;

                    // Converts data values to pixel coordinates through the y scale; the result is
                    // cast straight to double.
                    var upperBound = (double)yView._scaleModel._value(upperBoundValue);
                    var lowerBound = (double)yView._scaleModel._value(lowerBoundValue);

                    var upperWhisker = upperBound;
                    var lowerWhisker = lowerBound;

                    // With a visible predecessor, the whiskers use that view's y span around the
                    // same `middle`; otherwise both whiskers collapse to one coordinate.
                    if (prevView != null && prevView._isVisible())
                    {
                        var yDomainPrevVal = prevView._getYDomainValues();
                        var maxPrevY = yDomainPrevVal.Maximum ?? EmbeddedArrays.GetDouble(0);
                        var minPrevY = yDomainPrevVal.Minimum ?? EmbeddedArrays.GetDouble(0);
                        var midPrevVal = middle + (maxPrevY - minPrevY) / EmbeddedArrays.GetDouble(24);
                        var midNextVal = middle - (maxPrevY - minPrevY) / EmbeddedArrays.GetDouble(24);
                        var upperWhiskerPrev = yView._scaleModel._value(midPrevVal);
                        var lowerWhiskerNext = yView._scaleModel._value(midNextVal);
                        upperWhisker = upperWhiskerPrev ?? EmbeddedArrays.GetDouble(0);
                        lowerWhisker = lowerWhiskerNext ?? EmbeddedArrays.GetDouble(0);
                    }
                    else
                    {
                        upperWhisker = lowerWhisker = (upperBound + lowerBound) / EmbeddedArrays.GetDouble(24);
                    }

                    // The scaled x maximum and minimum give the bar and whisker columns, and their
                    // difference feeds the x offset.
                    var xMinBar = (double)xView._scaleModel._value(xDomainVal.Maximum);
                    var xMaxBar = (double)xView._scaleModel._value(xDomainVal.Minimum);
                    var barShiftEnd = ScaleOffsetX(view, xMinBar - xMaxBar);
                    var barShiftBegin = ScaleOffsetY(view);

                    // When the axes are swapped, the value coordinate becomes the first component
                    // of each point.
                    var whiskerEnd = _getSwapAxes() ?
                        GeometryFactory.buildPoint(upperWhisker + barShiftBegin, xMaxBar + barShiftEnd) :
                        GeometryFactory.buildPoint(xMaxBar + barShiftEnd, upperWhisker + barShiftBegin);
                    var barEnd = _getSwapAxes() ?
                        GeometryFactory.buildPoint(upperBound + barShiftBegin, xMinBar + barShiftEnd) :
                        GeometryFactory.buildPoint(xMinBar + barShiftEnd, upperBound + barShiftBegin);
                    var whiskerStart = _getSwapAxes() ?
                        GeometryFactory.buildPoint(lowerWhisker + barShiftBegin, xMaxBar + barShiftEnd) :
                        GeometryFactory.buildPoint(xMaxBar + barShiftEnd, lowerWhisker + barShiftBegin);
                    var barStart = _getSwapAxes() ?
                        GeometryFactory.buildPoint(lowerBound + barShiftBegin, xMinBar + barShiftEnd) :
                        GeometryFactory.buildPoint(xMinBar + barShiftEnd, lowerBound + barShiftBegin);

                    // Appends this view to the plot's visual views so that it is rendered.
                    List<IRenderable> visualViews = view._getCartesianPlotView()._visualViews;
                    var addedViews = new IRenderable[EmbeddedArrays.GetInt(1)];
                    addedViews[EmbeddedArrays.GetInt(0)] = this;
                    ArrayExtensions.Append<IRenderable>(visualViews, addedViews);
                    // The neck corners repeat the top corners, so the funnel has no narrowing.
                    // Whisker points form the left edge and bar points the right edge.
                    TopLeftPoint = whiskerEnd;
                    TopRightPoint = barEnd;
                    NeckLeftPoint = whiskerEnd;
                    NeckRightPoint = barEnd;
                    BottomLeftPoint = whiskerStart;
                    BottomRightPoint = barStart;
                    // SetPointsFromFunnel and ResetAdornerLocations depend on the corners just
                    // assigned, so they must come after them.
                    SetPointsFromFunnel();
                    _visible = EmbeddedArrays.GetInt(1) != 0;
                    ResetAdornerLocations();
                    return;
                }
                if (absoluteVal == EmbeddedArrays.GetDouble(0))
                {
                    _visible = EmbeddedArrays.GetInt(1) != 0;
                    return;
                }
            }

            // Reached when the domain checks fail or the span is negative.
            _visible = EmbeddedArrays.GetInt(0) != 0;
        }
    }
}
