/*
 * Builds a gradient that colors a Cartesian series by value band along its y axis. The constructor
 * keeps the ranges and reduces the out-of-range color to a solid color. _buildColor reads the y
 * scale's minimum and maximum and, when they differ, has _buildColorStops map each range's upper
 * bound to a stop offset from 0 to 1, with the out-of-range color filling outside the bands. The
 * gradient vector runs along y, or along x when axes are swapped. When the minimum equals the
 * maximum, a gradient in the out-of-range color alone is returned.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RangeColorPolicy : IPlotColorBuilder
    {
        /// <summary>
        /// Ranges are read in list order; each range's to value is its upper bound, and its lower
        /// bound is the previous accepted bound.
        /// </summary>
        private readonly List<IGradientRange> colorRanges;
        private readonly ISolidColor outOfRangeSolidColor;

        public RangeColorPolicy(List<IGradientRange> jhRanges, IColor outOfRangeColor)
        {
            colorRanges = jhRanges;
            // A gradient becomes its first stop color; any other kind gives null, which makes
            // _buildColor return null every time.
            outOfRangeSolidColor = ToSolidColor(outOfRangeColor);
        }
        private ISolidColor ToSolidColor(IColor color)
        {
            if (color is ILinearGradient)
            {
                return new ChartColor(ArrayExtensions.Get((color as ILinearGradient).colorStops, 0).color);
            }
            else if (color is ISolidColor)
            {
                return color as ISolidColor;
            }
            return null;
        }
        public IColor _buildColor(IView plotArguments)
        {
            // With no ranges or no usable out-of-range color, no gradient is built.
            if (colorRanges.Count == 0 || outOfRangeSolidColor == null)
            {
                return null;
            }
            if (!(plotArguments is ISeriesView))
            {
                return null;
            }
            if (plotArguments is ICartesianSeriesView)
            {
                var _this = plotArguments as ICartesianSeriesView;
                var _viewer = _this._getCartesianGroupView();
                // Series whose y values use a range field encoding get no gradient.
                if (_viewer._getCartesianGroupDataModel()._yValueDefinition() is IRangeFieldEncoding)
                {
                    return null;
                }
                var _scaleModel = _viewer._yAxisView()._scaleModel;
                // Axis extremes are converted through the scale's _value; if either comes back
                // null, no gradient is built.
                double? m_max = _scaleModel._value(_scaleModel._maximum);
                double? m_min = _scaleModel._value(_scaleModel._minimum);
                if (m_max == null || m_min == null)
                {
                    return null;
                }
                // Equal extremes would divide by zero in _buildColorStops, so that case is handled
                // separately below.
                if (!(m_min.Value == m_max.Value))
                {
                    var colorStops = this._buildColorStops(_scaleModel, m_min.Value, m_max.Value, colorRanges);
                    // Without swapped axes the vector runs vertically from (0, min) to (0, max);
                    // with swapped axes it runs horizontally.
                    if (!_this._getSwapAxes())
                    {
                        return new LinearGradient(
                            GrapeCity.DataVisualization.Options.GradientUnits.userSpaceOnUse,
                            0,
                            m_min.Value,
                            0,
                            m_max.Value,
                            colorStops,
                            EmbeddedArrays.GetDouble(2));
                    }
                    else
                    {
                        return new LinearGradient(
                            GrapeCity.DataVisualization.Options.GradientUnits.userSpaceOnUse,
                            m_min.Value,
                            0,
                            m_max.Value,
                            0,
                            colorStops,
                            EmbeddedArrays.GetDouble(2));
                    }
                }
                // With a zero-width axis span, the gradient uses only the out-of-range color, and
                // its ends are widened by the same padding on both sides.
                var solidStops = new List<IGradientStop>()
                {
                    new ColorStop2(outOfRangeSolidColor.color, 0),
                    new ColorStop2(outOfRangeSolidColor.color, 1)
                };
                if (!_this._getSwapAxes())
                {
                    return new LinearGradient(
                        GrapeCity.DataVisualization.Options.GradientUnits.userSpaceOnUse,
                        0,
                        m_min.Value - EmbeddedArrays.GetDouble(48),
                        0,
                        m_max.Value + EmbeddedArrays.GetDouble(48),
                        solidStops,
                        EmbeddedArrays.GetDouble(2));
                }
                return new LinearGradient(
                    GrapeCity.DataVisualization.Options.GradientUnits.userSpaceOnUse,
                    m_min.Value - EmbeddedArrays.GetDouble(48),
                    0,
                    m_max.Value + EmbeddedArrays.GetDouble(48),
                    0,
                    solidStops,
                    EmbeddedArrays.GetDouble(2));
            }
            return null;
        }
        /// <summary>
        /// For min 0, max 100, and ranges to 40 (green) then to 70 (red), the stops are
        /// out-of-range at 0, green from 0 to 0.4, red from 0.4 to 0.7, then an out-of-range
        /// segment ending at 1.
        /// </summary>
        public List<IGradientStop> _buildColorStops(IAxisScaleModel scale, double min, double max, List<IGradientRange> ranges)
        {
            List<IGradientStop> colorStops = new List<IGradientStop>()
            {
                new ColorStop2(outOfRangeSolidColor.color, 0)
            };
            double last = min;
            foreach (var range in ranges)
            {
                // A range whose bound converts to null is skipped and does not move last.
                var to = scale._value(range.to);
                if (to != null)
                {
                    var stop = (last - min) / (max - min);
                    double _stop = to.Value - min;
                    _stop /= max - min;
                    // Once the previous bound lies beyond the axis maximum, no further ranges are
                    // added.
                    if (stop > 1)
                    {
                        break;
                    }
                    // Bounds past the maximum are clamped to offset 1.
                    if (_stop > 1)
                    {
                        _stop = 1;
                    }
                    // A bound that is not above the previous one, such as a range below min or out
                    // of order, adds nothing and leaves last unchanged.
                    if (!(_stop <= stop))
                    {
                        var color = ResolveRangeColor(range.color);
                        ArrayExtensions.Append(
                            colorStops,
                            ArrayExtensions.toArray(
                                BuildRangeStops(color, stop, _stop)));
                        // last keeps the raw bound, not the clamped offset, so a bound past max
                        // stops the loop at the next range that converts.
                        last = to.Value;
                    }
                }
            }
            // The closing segment paints from the last accepted bound up to 1 in the out-of-range
            // color.
            ArrayExtensions.Append(
                colorStops,
                ArrayExtensions.toArray(
                    BuildRangeStops(outOfRangeSolidColor, MathHelper.huy((last - min) / (max - min), 1), 1)));
            return colorStops;
        }
        private IColor ResolveRangeColor(IColorOption gradient)
        {
            // A range without a color uses the out-of-range color, and so does any color that is
            // neither solid nor a linear gradient.
            IColor color = (gradient == null ? outOfRangeSolidColor : ChartStyleConverter._colorFromOption(gradient));
            if (!(color is ISolidColor))
            {
                if (!(color is ILinearGradient))
                {
                    color = outOfRangeSolidColor;
                }
            }
            return color;
        }
        /// <summary>
        /// min and max here are offsets between 0 and 1, not axis values.
        /// </summary>
        private List<IGradientStop> BuildRangeStops(IColor color, double min, double max)
        {
            List<IGradientStop> result = new List<IGradientStop>();
            if (color is ISolidColor)
            {
                var unit = color as ISolidColor;
                ArrayExtensions.Append(result, new IGradientStop[] { new ColorStop2(unit.color, min) });
                ArrayExtensions.Append(result, new IGradientStop[] { new ColorStop2(unit.color, max) });
            }
            else if (color is ILinearGradient)
            {
                var unit = color as ILinearGradient;
                // A one-stop gradient is painted as a solid band.
                if (unit.colorStops.Count == 1)
                {
                    var colorString = ArrayExtensions.Get(unit.colorStops, 0).color;
                    ArrayExtensions.Append(result, new IGradientStop[] { new ColorStop2(colorString, min) });
                    ArrayExtensions.Append(result, new IGradientStop[] { new ColorStop2(colorString, max) });
                }
                else
                {
                    foreach (var stop in unit.colorStops)
                    {
                        // Multi-stop gradients are rescaled into the band: a stop at 0.5 in the
                        // band from 0.4 to 0.7 lands at 0.55.
                        ArrayExtensions.Append(result, new IGradientStop[] { new ColorStop2(stop.color, stop.stop * (max - min) + min) });
                    }
                }
            }
            // A color of any other kind gives an empty list, so its band adds no stops.
            return result;
        }
    }
}
