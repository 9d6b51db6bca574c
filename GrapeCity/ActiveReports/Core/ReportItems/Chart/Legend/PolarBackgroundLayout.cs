/*
 * Builds a legend background for radial charts as a donut segment around the angular axis centre.
 * It returns null unless both axis views are IRadialAxisView. With swapped axes, the point's
 * clamped x band gives the angle range and the y axis range gives the radii. Otherwise, the x
 * band, shifted by the radius offset, gives the radii, and the angular view supplies the start
 * angle and sweep. The segment is built as a rounded path when possible, else as a DonutShape.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PolarBackgroundLayout : BackgroundLayoutBase {
        public override IGraphicsShape _layoutBackground(IPointView deferredSeriesBoxLayoutContext) {
            IBorderRadius donutSegmentStyle = default(IBorderRadius); IPath dountSegment = default(IPath);
            CartesianGroupView groupView = deferredSeriesBoxLayoutContext._getCartesianSeriesView()._getCartesianGroupView();
            CartesianPlotView3 plotView = groupView._getCartesianPlotView();
            IAxisView xAxisView = groupView._xAxisView();
            IAxisView yAxisView = groupView._yAxisView();
            if (!(xAxisView is IRadialAxisView) || !(yAxisView is IRadialAxisView))
            {
                return null;
            }
            IRadialAxisView radialXAxisView = xAxisView as IRadialAxisView;
            IRadialAxisView angularView = yAxisView as IRadialAxisView;
            // The centre is read from the y axis view; the x axis view's centre is not used.
            double cx = angularView.CenterX;
            double cy = angularView.CenterY;
            // A null spacing falls back to the EmbeddedArrays integer constant, so both branches
            // below multiply by a value.
            var maxRadius = plotView._minDistanceInDimensionValues();
            maxRadius = (maxRadius.HasValue ? maxRadius : ((double?)EmbeddedArrays.GetInt(1)));
            var plotDimensionValue = groupView._getXScaleValue(deferredSeriesBoxLayoutContext);
            var normalizedDimensionValue = (plotDimensionValue.HasValue ? plotDimensionValue : ((double?)EmbeddedArrays.GetDouble(0)));
            double radius1 = EmbeddedArrays.GetDouble(0);
            double radius2 = EmbeddedArrays.GetDouble(0);
            double startAngle = EmbeddedArrays.GetDouble(0);
            double endAngle = EmbeddedArrays.GetDouble(0);
            double sweep = EmbeddedArrays.GetDouble(0);
            if (deferredSeriesBoxLayoutContext._getSwapAxes())
            {
                // In this branch the converted y maximum becomes radius1 and the minimum radius2.
                // The clamped x band becomes the start and end angles.
                var normalizedMinimum = yAxisView._scaleModel._value(yAxisView._scaleModel._minimum);
                var normalizedMaximum = yAxisView._scaleModel._value(yAxisView._scaleModel._maximum);
                var normalizedStartAngle = xAxisView._scaleModel._value(MathHelper.max(new double?[] { normalizedDimensionValue - maxRadius * EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._minimum }));
                var normalizedEndAngle = xAxisView._scaleModel._value(MathHelper.min(new double?[] { normalizedDimensionValue + maxRadius * EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._maximum }));
                radius1 = (normalizedMaximum.HasValue ? normalizedMaximum.Value : radius1);
                radius2 = (normalizedMinimum.HasValue ? normalizedMinimum.Value : radius2);
                startAngle = (normalizedStartAngle.HasValue ? normalizedStartAngle.Value : startAngle);
                endAngle = (normalizedEndAngle.HasValue ? normalizedEndAngle.Value : endAngle);
                // Sweep is the signed difference of the converted angles. A reversed x scale
                // therefore yields a negative sweep, e.g. start 90 and end 30 give -60.
                sweep = endAngle - startAngle;
            }
            else
            {
                // The radius offset shifts the point's value before the band edges are computed.
                // The edges are still clamped to the unshifted x axis minimum and maximum.
                var radialDimensionValue = normalizedDimensionValue + radialXAxisView._getRadiusOffset();
                var normalizedLower = xAxisView._scaleModel._value(MathHelper.max(new double?[] { radialDimensionValue - maxRadius * EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._minimum }));
                var normalizedUpper = xAxisView._scaleModel._value(MathHelper.min(new double?[] { radialDimensionValue + maxRadius * EmbeddedArrays.GetDouble(27), xAxisView._scaleModel._maximum }));
                radius1 = (normalizedUpper.HasValue ? normalizedUpper.Value : radius1);
                radius2 = (normalizedLower.HasValue ? normalizedLower.Value : radius2);
                // Start angle and sweep come from the angular view itself rather than from the
                // point's value.
                startAngle = angularView._startAngle();
                sweep = angularView._sweep;
            }
            donutSegmentStyle = deferredSeriesBoxLayoutContext._getStyleBorderRadius();
            // When the builder returns null, a DonutShape with the same centre, radii and angles
            // is returned instead.
            dountSegment = ShapeBuilder4._buildDonutSegmentWithBorderRadius(cx, cy, radius1, radius2, startAngle, sweep, donutSegmentStyle);
            if (dountSegment != null)
            {
                return new PathShape(dountSegment, PathFillType.NonZero, LineCap.Butt, LineJoin.Miter, BuildStyle(deferredSeriesBoxLayoutContext), null, null);
            }
            return new DonutShape(cx, cy, radius1, radius2, startAngle, sweep, BuildStyle(deferredSeriesBoxLayoutContext), null, null);
        }

        public static readonly PolarBackgroundLayout _defaultPolicy = new PolarBackgroundLayout();
    }
}
