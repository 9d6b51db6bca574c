/*
 * Lays out one bar as a rectangular funnel shape. For bar models, the y domain comes from the
 * group view's y scale, with the lower bound clamped. ResetLayoutData turns the x and y domains
 * into four pixel corners. Bars are stretched so that the largest span among the series' funnel
 * points fills the whole y value range, and every bar is centred on the middle of that range. A
 * bar that lays out is added to the plot's visual views and marked visible; otherwise it is
 * hidden.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarSeries : FunnelShape, IFunnelLayout
    {
        public BarSeries(ICartesianSeriesView parent, CartesianPointData dataModel, int seqIndex) : base(parent, dataModel, seqIndex)
        {
        }

        /// <summary>
        /// The bar width is taken from the enclosing plot view, which is read as a BarPlotView.
        /// </summary>
        protected override double _calcBarWidth()
        {
            return (_getPlotView() as BarPlotView)._barWidth();
        }

        /// <summary>
        /// Returns the y range this bar covers, starting from the range the group view's y scale
        /// gives for this point.
        /// </summary>
        public override IMinMax _getYDomainValues()
        {
            CartesianPointData pointModel = model;
            CartesianGroupView groupView = GetCartesianGroupView();
            YRange range = groupView._getYScaleValue(this);
            if (pointModel is BarSeriesModel)
            {
                // A NaN lower bound is kept; otherwise the bar starts at zero or the axis minimum.
                if (!range.lowerY.HasValue || !NumberUtil.isNaN(range.lowerY))
                {
                    IAxisView yAxis = groupView._yAxisView();
                    range.lowerY = MathHelper.max(new double?[] { 0, yAxis._scaleModel._minimum });
                }
            }
            return new AxisRange(range.lowerY, range.upperY);
        }

        protected override void ResetLayoutData(IChartRenderer renderer, IRenderContext context)
        {
            backgroundShape = CreateBackgroundShape();
            IMinMax xDomain = _getXDomainValues(null);
            IMinMax yDomain = _getYDomainValues();
            // A missing or NaN bound on either axis leaves nothing to place, so the bar is hidden
            // and no corners or visual view are set.
            if (!xDomain.Minimum.HasValue || !xDomain.Maximum.HasValue || !yDomain.Minimum.HasValue || !yDomain.Maximum.HasValue
                || NumberUtil.isNaN(xDomain.Minimum) || NumberUtil.isNaN(xDomain.Maximum)
                || NumberUtil.isNaN(yDomain.Minimum) || NumberUtil.isNaN(yDomain.Maximum))
            {
                _visible = false;
                return;
            }

            double xMin = HashHelper._toNonNullNumber(xDomain.Minimum, 0);
            double xMax = HashHelper._toNonNullNumber(xDomain.Maximum, 0);
            // The x position is the midpoint of the x domain; for example, 2 to 4 gives 3.
            _setXPos(xMin + (xMax - xMin) / 2);
            double yMin = HashHelper._toNonNullNumber(yDomain.Minimum, 0);
            double yMax = HashHelper._toNonNullNumber(yDomain.Maximum, 0);
            CartesianGroupView groupView = GetCartesianGroupView();
            IAxisView xAxis = groupView._xAxisView();
            IAxisView yAxis = groupView._yAxisView();

            // Finds the largest y span among the series' funnel-layout points. Points of other
            // kinds are skipped, and a missing bound counts as 0.
            double maxSpan = 0;
            foreach (IPointView point in _getCartesianSeriesView()._getCartesianPointViews())
            {
                if (point is IFunnelLayout)
                {
                    IMinMax domain = (point as IFunnelLayout)._getYDomainValues();
                    double top = domain.Maximum ?? 0;
                    double bottom = domain.Minimum ?? 0;
                    if (top - bottom > maxSpan)
                    {
                        maxSpan = top - bottom;
                    }
                }
            }

            IMinMax valueRange = yAxis._scaleModel._scale._valueRange();
            double rangeMax = valueRange.Maximum ?? 0;
            double rangeMin = valueRange.Minimum ?? 0;
            // The ratio stretches spans so that the largest one fills the axis value range. For
            // example, a range of 0 to 100 with a largest span of 50 gives a ratio of 2. When no
            // span is found, the ratio stays 1.
            double ratio = maxSpan != 0 ? (rangeMax - rangeMin) / maxSpan : 1;
            // Each bar is centred on the middle of the value range rather than on its own values.
            // Continuing the example, the centre is 50, and a bar from 0 to 25 gets a halfHeight
            // of 25, so it spans 25 to 75.
            double center = (rangeMax - rangeMin) * 0.5 + rangeMin;
            double halfHeight = (yMax - yMin) * 0.5 * ratio;
            // The negated test also catches NaN, so a zero, negative or NaN height hides the bar.
            if (!(halfHeight > 0))
            {
                _visible = false;
                return;
            }

            double topValue = center + halfHeight;
            double bottomValue = center - halfHeight;
            double topPixel = yAxis._scaleModel._value(topValue).Value;
            double bottomPixel = yAxis._scaleModel._value(bottomValue).Value;
            double rightPixel = xAxis._scaleModel._value(xMax).Value;
            double leftPixel = xAxis._scaleModel._value(xMin).Value;
            double offsetX = ScaleOffsetX(groupView, rightPixel - leftPixel);
            double offsetY = ScaleOffsetY(groupView);

            // With swapped axes, the value axis runs horizontally, so each point is built with the
            // y pixel first and the x pixel second.
            IPoint2 topLeft = _getSwapAxes() ? GeometryFactory.buildPoint(topPixel + offsetY, leftPixel + offsetX) : GeometryFactory.buildPoint(leftPixel + offsetX, topPixel + offsetY);
            IPoint2 topRight = _getSwapAxes() ? GeometryFactory.buildPoint(topPixel + offsetY, rightPixel + offsetX) : GeometryFactory.buildPoint(rightPixel + offsetX, topPixel + offsetY);
            IPoint2 bottomLeft = _getSwapAxes() ? GeometryFactory.buildPoint(bottomPixel + offsetY, leftPixel + offsetX) : GeometryFactory.buildPoint(leftPixel + offsetX, bottomPixel + offsetY);
            IPoint2 bottomRight = _getSwapAxes() ? GeometryFactory.buildPoint(bottomPixel + offsetY, rightPixel + offsetX) : GeometryFactory.buildPoint(rightPixel + offsetX, bottomPixel + offsetY);

            TopLeftPoint = topLeft;
            TopRightPoint = topRight;
            // Neck points equal the top points, which gives the funnel straight sides and makes it
            // a rectangle.
            NeckLeftPoint = topLeft;
            NeckRightPoint = topRight;
            BottomLeftPoint = bottomLeft;
            BottomRightPoint = bottomRight;
            // Adorner positions and the shape's points are refreshed only after all six corners
            // are assigned, so they see this layout.
            ResetAdornerLocations();
            SetPointsFromFunnel();
            // The bar registers with the plot's visual views only on this path, where the layout
            // succeeded.
            ArrayExtensions.Append<IRenderable>(groupView._getCartesianPlotView()._visualViews, new IRenderable[] { this });
            _visible = true;
        }
    }
}
