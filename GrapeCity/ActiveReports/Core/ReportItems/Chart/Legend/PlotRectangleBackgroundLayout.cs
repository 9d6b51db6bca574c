/*
 * Builds a legend background that runs the full height of the plot's background rectangle and
 * covers a band around the point's x value horizontally. Only CartesianPlotView2 plots are
 * handled. Unlike the bar layout, the band offset is the EmbeddedArrays constant alone, not
 * multiplied by the dimension spacing. The swap-axes flag is not consulted.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotRectangleBackgroundLayout : BackgroundLayoutBase {
        public override IGraphicsShape _layoutBackground(IPointView deferredSeriesBoxLayoutContext) {
            IBorderRadius borderRadius = default(IBorderRadius); IPath background = default(IPath);
            // Callers must handle a null result: no shape is produced when the plot view is not a
            // CartesianPlotView2.
            if (!(deferredSeriesBoxLayoutContext._getPlotView() is CartesianPlotView2))
            {
                return null;
            }
            CartesianPlotView2 cartesianAngularView = (CartesianPlotView2)deferredSeriesBoxLayoutContext._getPlotView();
            CartesianGroupView groupView = deferredSeriesBoxLayoutContext._getCartesianSeriesView()._getCartesianGroupView();
            IAxisView xAxisView = groupView._xAxisView();
            IRectangle rectArea = cartesianAngularView._getBackgroundRectangle();
            var plotDimensionValue = groupView._getXScaleValue(deferredSeriesBoxLayoutContext);
            var normalizedDimensionValue = (plotDimensionValue.HasValue ? plotDimensionValue : ((double?)EmbeddedArrays.GetDouble(0)));
            // Band edges are clamped to the x axis range before conversion. A null converted edge
            // falls back to the EmbeddedArrays default.
            var normalizedCenter = xAxisView._scaleModel._value(MathHelper.max(new double?[] { normalizedDimensionValue - EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._minimum }));
            var normalizedCenter2 = xAxisView._scaleModel._value(MathHelper.min(new double?[] { normalizedDimensionValue + EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._maximum }));
            var centerValue = ((normalizedCenter.HasValue ? ((double)normalizedCenter) : (EmbeddedArrays.GetDouble(0))));
            var centerValue2 = ((normalizedCenter2.HasValue ? ((double)normalizedCenter2) : (EmbeddedArrays.GetDouble(0))));
            // middle holds the band width. Abs keeps it positive if the x scale runs in reverse,
            // e.g. edges 80 and 50 give 30.
            var middle = MathHelper.abs(centerValue - centerValue2);
            var x = (centerValue + centerValue2) / EmbeddedArrays.GetDouble(24) - middle / EmbeddedArrays.GetDouble(24);
            borderRadius = deferredSeriesBoxLayoutContext._getStyleBorderRadius();
            // Top and height come straight from the plot background rectangle, both here and in
            // the fallback RectangleShape below.
            background = ShapeBuilder4._buildRectangleWithBorderRadius(x, rectArea.top, middle, rectArea.height, borderRadius);
            if (background != null)
            {
                return new PathShape(background, PathFillType.NonZero, LineCap.Butt, LineJoin.Miter, BuildStyle(deferredSeriesBoxLayoutContext), null, null);
            }
            return new RectangleShape(x, rectArea.top, middle, rectArea.height, BuildStyle(deferredSeriesBoxLayoutContext), null, null);
        }

        public static readonly PlotRectangleBackgroundLayout _defaultPolicy = new PlotRectangleBackgroundLayout();
    }
}
