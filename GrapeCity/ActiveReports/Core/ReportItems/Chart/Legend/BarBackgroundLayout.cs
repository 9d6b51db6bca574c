/*
 * Builds a rectangular legend background for a bar-like point. It spans a band along the x scale
 * around the point's x value, clamped to the x axis range, and the whole converted y axis range.
 * The swap-axes flag decides which range lies on screen x and which on screen y. The bounds become
 * a rounded path, or a plain rectangle when no path is built, styled by BuildStyle.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarBackgroundLayout : BackgroundLayoutBase {
        public override IGraphicsShape _layoutBackground(IPointView deferredSeriesBoxLayoutContext) {
            double minimum1 = EmbeddedArrays.GetDouble(0); double maximum1 = EmbeddedArrays.GetDouble(0); double minimum2 = EmbeddedArrays.GetDouble(0); double maximum2 = EmbeddedArrays.GetDouble(0); double x = default (double); double y = default (double); double width = default (double); double height = default (double); IPath background = default (IPath); IBorderRadius borderRadius = default (IBorderRadius);
            CartesianGroupView groupView = deferredSeriesBoxLayoutContext._getCartesianSeriesView()._getCartesianGroupView();
            CartesianPlotView3 plotView = groupView._getCartesianPlotView();
            IAxisView xAxisView = groupView._xAxisView();
            IAxisView yAxisView = groupView._yAxisView();
            // The smallest spacing between dimension values scales the band. When the plot view
            // reports none, the EmbeddedArrays integer constant is used, so the products below
            // never involve a null spacing.
            var maxRadius = plotView._minDistanceInDimensionValues();
            maxRadius = (maxRadius.HasValue ? maxRadius : ((double?)EmbeddedArrays.GetInt(1)));
            // A null x scale value for this point falls back to the EmbeddedArrays double default,
            // so the band is still computed.
            var plotDimensionValue = groupView._getXScaleValue(deferredSeriesBoxLayoutContext);
            var normalizedDimensionValue = (plotDimensionValue.HasValue ? plotDimensionValue : ((double?)EmbeddedArrays.GetDouble(0)));
            // The y axis minimum and maximum, converted through the scale model, give the band's
            // full extent across the value axis.
            var normalizedMinimum = yAxisView._scaleModel._value(yAxisView._scaleModel._minimum);
            var normalizedMaximum = yAxisView._scaleModel._value(yAxisView._scaleModel._maximum);
            // Both band edges are clamped to the x axis minimum and maximum before conversion, so
            // a point at either end of the axis gets a band cut off at the axis.
            var normalizedCenter = xAxisView._scaleModel._value(MathHelper.max(new double?[] { normalizedDimensionValue - maxRadius * EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._minimum }));
            var normalizedCenter2 = xAxisView._scaleModel._value(MathHelper.min(new double?[] { normalizedDimensionValue + maxRadius * EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._maximum }));
            // With swapped axes the value range goes on screen x and the dimension band on screen
            // y; otherwise it is the reverse. A null converted value leaves the matching
            // coordinate at its initial value.
            if (deferredSeriesBoxLayoutContext._getSwapAxes())
            {
                minimum1 = (normalizedMinimum.HasValue ? ((double)normalizedMinimum) : (minimum1));
                maximum1 = (normalizedMaximum.HasValue ? ((double)normalizedMaximum) : (maximum1));
                minimum2 = (normalizedCenter.HasValue ? ((double)normalizedCenter) : (minimum2));
                maximum2 = (normalizedCenter2.HasValue ? ((double)normalizedCenter2) : (maximum2));
            }
            else
            {
                minimum1 = (normalizedCenter.HasValue ? ((double)normalizedCenter) : (minimum1));
                maximum1 = (normalizedCenter2.HasValue ? ((double)normalizedCenter2) : (maximum1));
                minimum2 = (normalizedMinimum.HasValue ? ((double)normalizedMinimum) : (minimum2));
                maximum2 = (normalizedMaximum.HasValue ? ((double)normalizedMaximum) : (maximum2));
            }
            // Abs keeps the sizes positive when a scale runs in reverse, e.g. edges 30 and 10 give
            // width 20 in either order. The x and y position is then derived from each pair's sum
            // and the size, using the EmbeddedArrays constant at index 24.
            width = MathHelper.abs(maximum1 - minimum1);
            height = MathHelper.abs(maximum2 - minimum2);
            x = (minimum1 + maximum1) / EmbeddedArrays.GetDouble(24) - width / EmbeddedArrays.GetDouble(24);
            y = (minimum2 + maximum2) / EmbeddedArrays.GetDouble(24) - height / EmbeddedArrays.GetDouble(24);
            // The shape builder may return null; in that case a RectangleShape with the same
            // bounds and style is returned instead of a path.
            borderRadius = deferredSeriesBoxLayoutContext._getStyleBorderRadius();
            background = ShapeBuilder4._buildRectangleWithBorderRadius(x, y, width, height, borderRadius);
            if (background != null)
            {
                return new PathShape(background, PathFillType.NonZero, LineCap.Butt, LineJoin.Miter, BuildStyle(deferredSeriesBoxLayoutContext), null, null);
            }
            return new RectangleShape(x, y, width, height, BuildStyle(deferredSeriesBoxLayoutContext), null, null);
        }

        public BarBackgroundLayout() {
        }

        /// <summary>
        /// The class has no instance state, so this single shared instance can be reused by
        /// callers.
        /// </summary>
        public static readonly BarBackgroundLayout _defaultPolicy = new BarBackgroundLayout();
    }
}
