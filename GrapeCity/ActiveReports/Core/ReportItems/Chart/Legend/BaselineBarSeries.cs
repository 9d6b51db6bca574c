/*
 * Lays out one bar as a funnel shape whose left edge takes the height of the point just before it
 * in the plot and whose right edge takes its own height, so consecutive bars join as slanted
 * steps. Both edges are centred on the middle of the y axis scale, and heights come straight from
 * the y domains without stretching. A first bar, or one that follows a hidden or non-funnel point,
 * comes out as a rectangle. Only a positive height produces geometry and registers the bar with
 * the plot's visual views.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BaselineBarSeries : FunnelShape
    {
        public BaselineBarSeries(ICartesianSeriesView parent, CartesianPointData dataModel, int seqIndex) : base(parent, dataModel, seqIndex)
        {
        }

        protected override double _calcBarWidth()
        {
            return (_getPlotView() as BarPlotView)._barWidth();
        }

        protected override void ResetLayoutData(IChartRenderer renderer, IRenderContext context)
        {
            backgroundShape = CreateBackgroundShape();

            // The point right before this one, if it is a bar.
            IFunnelLayout previous = null;
            // The loop overwrites previous for every point before this one, so a non-funnel
            // predecessor resets it to null; when this point is first, previous stays null.
            foreach (IPointView point in GetCartesianPlotView()._getCartesianPointViews())
            {
                if (point == this)
                {
                    break;
                }
                previous = point as IFunnelLayout;
            }

            IMinMax xDomain = _getXDomainValues(null);
            IMinMax yDomain = _getYDomainValues();
            // A missing or NaN bound on either axis hides the bar before any geometry is built.
            if (!xDomain.Minimum.HasValue || !xDomain.Maximum.HasValue || !yDomain.Minimum.HasValue || !yDomain.Maximum.HasValue
                || NumberUtil.isNaN(xDomain.Minimum) || NumberUtil.isNaN(xDomain.Maximum)
                || NumberUtil.isNaN(yDomain.Minimum) || NumberUtil.isNaN(yDomain.Maximum))
            {
                _visible = false;
                return;
            }

            double xMin = HashHelper._toNonNullNumber(xDomain.Minimum, 0);
            double xMax = HashHelper._toNonNullNumber(xDomain.Maximum, 0);
            _setXPos(xMin + (xMax - xMin) / 2);
            CartesianGroupView groupView = GetCartesianGroupView();
            IAxisView xAxis = groupView._xAxisView();
            IAxisView yAxis = groupView._yAxisView();

            // The centre comes from the y scale's minimum and maximum, and no ratio is applied.
            // For example, a span of 20 on a 0 to 100 axis stays 20 units tall around a centre of
            // 50.
            double scaleMax = yAxis._scaleModel._maximum ?? 0;
            double scaleMin = yAxis._scaleModel._minimum ?? 0;
            double yMax = yDomain.Maximum ?? 0;
            double yMin = yDomain.Minimum ?? 0;
            double center = (scaleMax - scaleMin) * 0.5 + scaleMin;
            double halfHeight = (yMax - yMin) * 0.5;
            if (halfHeight > 0)
            {
                double topValue = center + halfHeight;
                double bottomValue = center - halfHeight;
                double topPixel = yAxis._scaleModel._value(topValue).Value;
                double bottomPixel = yAxis._scaleModel._value(bottomValue).Value;
                // Without a visible previous bar, the left edge repeats this bar's own pixels,
                // which makes a rectangle.
                double previousTop = topPixel;
                double previousBottom = bottomPixel;
                if (previous != null && previous._isVisible())
                {
                    IMinMax previousDomain = previous._getYDomainValues();
                    double previousMax = previousDomain.Maximum ?? 0;
                    double previousMin = previousDomain.Minimum ?? 0;
                    // The previous bar's span is re-centred on the same centre. For example, with
                    // a centre of 50, a previous span of 40 puts the left edge at 30 to 70, while
                    // this bar's span of 20 puts the right edge at 40 to 60. A null pixel from the
                    // scale falls back to 0.
                    double previousTopValue = center + (previousMax - previousMin) * 0.5;
                    double previousBottomValue = center - (previousMax - previousMin) * 0.5;
                    double? previousTopPixel = yAxis._scaleModel._value(previousTopValue);
                    double? previousBottomPixel = yAxis._scaleModel._value(previousBottomValue);
                    previousTop = previousTopPixel ?? 0;
                    previousBottom = previousBottomPixel ?? 0;
                }

                double rightPixel = xAxis._scaleModel._value(xDomain.Maximum).Value;
                double leftPixel = xAxis._scaleModel._value(xDomain.Minimum).Value;
                double offsetX = ScaleOffsetX(groupView, rightPixel - leftPixel);
                double offsetY = ScaleOffsetY(groupView);

                // Only the left corners use the previous heights and the right corners use this
                // bar's own, which produces the slanted top and bottom edges; swapped axes put the
                // y pixel first.
                IPoint2 topLeft = _getSwapAxes() ? GeometryFactory.buildPoint(previousTop + offsetY, leftPixel + offsetX) : GeometryFactory.buildPoint(leftPixel + offsetX, previousTop + offsetY);
                IPoint2 topRight = _getSwapAxes() ? GeometryFactory.buildPoint(topPixel + offsetY, rightPixel + offsetX) : GeometryFactory.buildPoint(rightPixel + offsetX, topPixel + offsetY);
                IPoint2 bottomLeft = _getSwapAxes() ? GeometryFactory.buildPoint(previousBottom + offsetY, leftPixel + offsetX) : GeometryFactory.buildPoint(leftPixel + offsetX, previousBottom + offsetY);
                IPoint2 bottomRight = _getSwapAxes() ? GeometryFactory.buildPoint(bottomPixel + offsetY, rightPixel + offsetX) : GeometryFactory.buildPoint(rightPixel + offsetX, bottomPixel + offsetY);

                TopLeftPoint = topLeft;
                TopRightPoint = topRight;
                // Neck points copy the top corners, so the shape has no separate neck.
                NeckLeftPoint = topLeft;
                NeckRightPoint = topRight;
                BottomLeftPoint = bottomLeft;
                BottomRightPoint = bottomRight;
                ResetAdornerLocations();
                SetPointsFromFunnel();
                ArrayExtensions.Append<IRenderable>(groupView._getCartesianPlotView()._visualViews, new IRenderable[] { this });
                _visible = true;
                return;
            }

            // A zero height keeps the bar marked visible but sets no corners and adds nothing to
            // the visual views. A negative or NaN height falls through and hides the bar.
            if (halfHeight == 0)
            {
                _visible = true;
                return;
            }

            _visible = false;
        }

        /// <summary>
        /// Always reports that this point is not a baseline point.
        /// </summary>
        public override bool _isBaseLinePoint()
        {
            return false;
        }
    }
}
