/*
 * Builds a rectangular legend background for range points. Like the bar layout, it takes a band
 * along the x scale around the point's x value, clamped to the x axis range. The y extent is the
 * full y axis range, except on an IDataTicksScale with a usable upperY, where it narrows to a band
 * around upperY. The swap-axes flag maps both ranges to screen x and y, and the result is a
 * rounded path or a plain rectangle.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RangeBackgroundLayout : BackgroundLayoutBase {
        public override IGraphicsShape _layoutBackground(IPointView deferredSeriesBoxLayoutContext) {
            double minimum1 = EmbeddedArrays.GetDouble(0);
            double maximum1 = EmbeddedArrays.GetDouble(0);
            double minimum2 = EmbeddedArrays.GetDouble(0);
            double maximum2 = EmbeddedArrays.GetDouble(0);
            double x = default(double);
            double y = default(double);
            double width = default(double);
            double height = default(double);
            IBorderRadius borderRadius = default(IBorderRadius);
            IPath background = default(IPath);
            CartesianGroupView groupView = deferredSeriesBoxLayoutContext._getCartesianSeriesView()._getCartesianGroupView();
            CartesianPlotView3 plotView = groupView._getCartesianPlotView();
            IAxisView xAxisView = groupView._xAxisView();
            IAxisView yAxisView = groupView._yAxisView();
            var maxRadius = plotView._minDistanceInDimensionValues();
            maxRadius = (maxRadius.HasValue ? maxRadius : ((double?)EmbeddedArrays.GetInt(1)));
            var plotDimensionValue = groupView._getXScaleValue(deferredSeriesBoxLayoutContext);
            var normalizedDimensionValue = (plotDimensionValue.HasValue ? plotDimensionValue : ((double?)EmbeddedArrays.GetDouble(0)));
            // These are raw axis values. They are converted only after the optional narrowing
            // below.
            var normalizedMinimum = yAxisView._scaleModel._minimum;
            var normalizedMaximum = yAxisView._scaleModel._maximum;
            if (yAxisView._scaleModel._scale is IDataTicksScale)
            {
                // upperY comes from this point's y scale value. A null or NaN upperY leaves the
                // full y axis range in place.
                var upperY = groupView._getYScaleValue(deferredSeriesBoxLayoutContext).upperY;
                if (upperY.HasValue && !NumberUtil.isNaN(upperY))
                {
                    // Comparing against the current bounds keeps the narrowed y band inside the
                    // original axis minimum and maximum. Its offset is the bare EmbeddedArrays
                    // constant, while the x band below also multiplies by the dimension spacing.
                    normalizedMinimum = MathHelper.max(new double?[] { upperY - EmbeddedArrays.GetDouble(27), normalizedMinimum });
                    normalizedMaximum = MathHelper.min(new double?[] { upperY + EmbeddedArrays.GetDouble(27), normalizedMaximum });
                }
            }
            var plotMinMin = yAxisView._scaleModel._value(normalizedMinimum);
            var plotMinMax = yAxisView._scaleModel._value(normalizedMaximum);
            var plotDimension1Min = xAxisView._scaleModel._value(MathHelper.max(new double?[] { normalizedDimensionValue - maxRadius * EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._minimum }));
            var plotDimension2Min = xAxisView._scaleModel._value(MathHelper.min(new double?[] { normalizedDimensionValue + maxRadius * EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._maximum }));
            // Swapped axes put the y range on screen x. A null converted value keeps the matching
            // coordinate at its initial value.
            if (deferredSeriesBoxLayoutContext._getSwapAxes())
            {
                minimum1 = (plotMinMin.HasValue ? ((double)plotMinMin) : (minimum1));
                maximum1 = (plotMinMax.HasValue ? ((double)plotMinMax) : (maximum1));
                minimum2 = (plotDimension1Min.HasValue ? ((double)plotDimension1Min) : (minimum2));
                maximum2 = (plotDimension2Min.HasValue ? ((double)plotDimension2Min) : (maximum2));
            }
            else
            {
                minimum1 = (plotDimension1Min.HasValue ? ((double)plotDimension1Min) : (minimum1));
                maximum1 = (plotDimension2Min.HasValue ? ((double)plotDimension2Min) : (maximum1));
                minimum2 = (plotMinMin.HasValue ? ((double)plotMinMin) : (minimum2));
                maximum2 = (plotMinMax.HasValue ? ((double)plotMinMax) : (maximum2));
            }
            // Abs makes the order within each pair irrelevant, e.g. 40 and 100 give 60 either way.
            width = MathHelper.abs(minimum1 - maximum1);
            height = MathHelper.abs(minimum2 - maximum2);
            x = (minimum1 + maximum1) / EmbeddedArrays.GetDouble(24) - width / EmbeddedArrays.GetDouble(24);
            y = (minimum2 + maximum2) / EmbeddedArrays.GetDouble(24) - height / EmbeddedArrays.GetDouble(24);
            // If the rounded path cannot be built, the same bounds and style produce a
            // RectangleShape instead.
            borderRadius = deferredSeriesBoxLayoutContext._getStyleBorderRadius();
            background = ShapeBuilder4._buildRectangleWithBorderRadius(x, y, width, height, borderRadius);
            if (background != null)
            {
                return new PathShape(background, PathFillType.NonZero, LineCap.Butt, LineJoin.Miter, BuildStyle(deferredSeriesBoxLayoutContext), null, null);
            }
            return new RectangleShape(x, y, width, height, BuildStyle(deferredSeriesBoxLayoutContext), null, null);
        }

        public static readonly RangeBackgroundLayout _defaultPolicy = new RangeBackgroundLayout();
    }
}
