/*
 * Translates chart setting values from the legacy definition namespace (aliased L) into the
 * matching values of the current definition namespace (aliased D), one static method per setting
 * type. Each method is a self-contained switch with no fields or shared state, so callers may
 * invoke them in any order and as often as they like. Nearly every case maps a member to the
 * member of the same name. Any input without a case raises ArgumentOutOfRangeException carrying
 * the parameter name, so a new legacy member needs a new case here or conversion fails at run
 * time. ConvertPlotType and ConvertArrangement are the only methods whose results are not plain
 * name-for-name copies.
 */
using System;

using D = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using L = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Stateless holder of conversion helpers; it is never instantiated for its own data, since
    /// every member is static and reads only its argument.
    /// </summary>
    internal class ChartConverter3
    {
        /// <summary>
        /// Maps a legacy axis date unit to the current one by member name, from Default through
        /// Millisecond up to Year. Matching by name rather than casting the integer means the two
        /// enums need not share underlying numeric values. For example, L.AxisDateMode.Week returns
        /// D.AxisDateMode.Week.
        /// </summary>
        public static D.AxisDateMode ConvertAxisDateMode(L.AxisDateMode dateMode)
        {
            switch(dateMode)
            {
                case L.AxisDateMode.Default:
                    return D.AxisDateMode.Default;
                case L.AxisDateMode.Millisecond:
                    return D.AxisDateMode.Millisecond;
                case L.AxisDateMode.Second:
                    return D.AxisDateMode.Second;
                case L.AxisDateMode.Minute:
                    return D.AxisDateMode.Minute;
                case L.AxisDateMode.Hour:
                    return D.AxisDateMode.Hour;
                case L.AxisDateMode.Day:
                    return D.AxisDateMode.Day;
                case L.AxisDateMode.Week:
                    return D.AxisDateMode.Week;
                case L.AxisDateMode.Month:
                    return D.AxisDateMode.Month;
                case L.AxisDateMode.Year:
                    return D.AxisDateMode.Year;
                // Reached for any numeric value that is not one of the nine listed members, such
                // as an out-of-range integer cast to the enum; the exception names the parameter
                // so the caller can tell which setting was bad.
                default:
                    throw new ArgumentOutOfRangeException("dateMode");
            }
        }

        /// <summary>
        /// Converts where tick marks are drawn relative to the axis line; all four legacy choices,
        /// None included, have a direct counterpart, so None passes through as an explicit value
        /// rather than being treated as missing.
        /// </summary>
        public static D.TickMark ConvertTickMark(L.TickMark tickMark)
        {
            switch(tickMark)
            {
                case L.TickMark.Cross:
                    return D.TickMark.Cross;
                case L.TickMark.Inside:
                    return D.TickMark.Inside;
                case L.TickMark.Outside:
                    return D.TickMark.Outside;
                case L.TickMark.None:
                    return D.TickMark.None;
                default:
                    throw new ArgumentOutOfRangeException("tickMark");
            }
        }

        /// <summary>
        /// Converts the side of the plot an axis is placed on; None is a real member that maps to
        /// D.AxisPosition.None rather than signalling absence, and any other value throws.
        /// </summary>
        public static D.AxisPosition ConvertAxisPosition(L.AxisPosition position)
        {
            switch(position)
            {
                case L.AxisPosition.Far:
                    return D.AxisPosition.Far;
                case L.AxisPosition.Near:
                    return D.AxisPosition.Near;
                case L.AxisPosition.None:
                    return D.AxisPosition.None;
                default:
                    throw new ArgumentOutOfRangeException("position");
            }
        }

        /// <summary>
        /// Converts the scale kind used for axis values; each of the four legacy kinds maps to the
        /// identically named kind, and a value outside them throws instead of defaulting to Linear.
        /// </summary>
        public static D.ValueScaleType ConvertValueScaleType(L.ValueScaleType scaleType)
        {
            switch(scaleType)
            {
                case L.ValueScaleType.Linear:
                    return D.ValueScaleType.Linear;
                case L.ValueScaleType.Logarithmic:
                    return D.ValueScaleType.Logarithmic;
                case L.ValueScaleType.Ordinal:
                    return D.ValueScaleType.Ordinal;
                case L.ValueScaleType.Percentage:
                    return D.ValueScaleType.Percentage;
                default:
                    throw new ArgumentOutOfRangeException("scaleType");
            }
        }

        /// <summary>
        /// Two-way mapping of horizontal or vertical layout; there is no fallback, so anything
        /// other than the two listed members throws.
        /// </summary>
        public static D.Orientation ConvertOrientation(L.Orientation orientation)
        {
            switch(orientation)
            {
                case L.Orientation.Horizontal:
                    return D.Orientation.Horizontal;
                case L.Orientation.Vertical:
                    return D.Orientation.Vertical;
                default:
                    throw new ArgumentOutOfRangeException("orientation");
            }
        }

        /// <summary>
        /// Converts which edge an element is docked to; all four sides map one to one, and no
        /// centre or default value is accepted.
        /// </summary>
        public static D.Position ConvertPosition(L.Position position)
        {
            switch(position)
            {
                case L.Position.Bottom:
                    return D.Position.Bottom;
                case L.Position.Left:
                    return D.Position.Left;
                case L.Position.Right:
                    return D.Position.Right;
                case L.Position.Top:
                    return D.Position.Top;
                default:
                    throw new ArgumentOutOfRangeException("position");
            }
        }

        /// <summary>
        /// Converts horizontal text alignment; only Left, Center and Right are handled, and the
        /// order of the cases has no effect on the result.
        /// </summary>
        public static D.HAlign ConvertHAlign(L.HAlign hAlign)
        {
            switch(hAlign)
            {
                case L.HAlign.Center:
                    return D.HAlign.Center;
                case L.HAlign.Left:
                    return D.HAlign.Left;
                case L.HAlign.Right:
                    return D.HAlign.Right;
                default:
                    throw new ArgumentOutOfRangeException("hAlign");
            }
        }

        /// <summary>
        /// Converts vertical text alignment; only Top, Middle and Bottom are handled, mirroring
        /// ConvertHAlign, and any other value throws.
        /// </summary>
        public static D.VAlign ConvertVAlign(L.VAlign vAlign)
        {
            switch(vAlign)
            {
                case L.VAlign.Bottom:
                    return D.VAlign.Bottom;
                case L.VAlign.Middle:
                    return D.VAlign.Middle;
                case L.VAlign.Top:
                    return D.VAlign.Top;
                default:
                    throw new ArgumentOutOfRangeException("vAlign");
            }
        }

        /// <summary>
        /// Converts the named colour scheme by member name; the method returns only the enum value,
        /// so nothing else about a palette is copied by this call.
        /// </summary>
        public static D.ChartPalette ConvertPalette(L.ChartPalette palette)
        {
            switch(palette)
            {
                case L.ChartPalette.Aspect:
                    return D.ChartPalette.Aspect;
                case L.ChartPalette.Blue:
                    return D.ChartPalette.Blue;
                case L.ChartPalette.Blue2:
                    return D.ChartPalette.Blue2;
                case L.ChartPalette.BlueGreen:
                    return D.ChartPalette.BlueGreen;
                case L.ChartPalette.BlueWarm:
                    return D.ChartPalette.BlueWarm;
                case L.ChartPalette.Cerulan:
                    return D.ChartPalette.Cerulan;
                case L.ChartPalette.Cocoa:
                    return D.ChartPalette.Cocoa;
                case L.ChartPalette.Coral:
                    return D.ChartPalette.Coral;
                case L.ChartPalette.Cyborg:
                    return D.ChartPalette.Cyborg;
                case L.ChartPalette.Dark:
                    return D.ChartPalette.Dark;
                case L.ChartPalette.Darkly:
                    return D.ChartPalette.Darkly;
                case L.ChartPalette.Flatly:
                    return D.ChartPalette.Flatly;
                case L.ChartPalette.Grayscale:
                    return D.ChartPalette.Grayscale;
                case L.ChartPalette.Green:
                    return D.ChartPalette.Green;
                case L.ChartPalette.GreenYellow:
                    return D.ChartPalette.GreenYellow;
                case L.ChartPalette.HighContrast:
                    return D.ChartPalette.HighContrast;
                case L.ChartPalette.Light:
                    return D.ChartPalette.Light;
                case L.ChartPalette.Marquee:
                    return D.ChartPalette.Marquee;
                case L.ChartPalette.Median:
                    return D.ChartPalette.Median;
                case L.ChartPalette.Midnight:
                    return D.ChartPalette.Midnight;
                case L.ChartPalette.Modern:
                    return D.ChartPalette.Modern;
                case L.ChartPalette.Office:
                    return D.ChartPalette.Office;
                case L.ChartPalette.Office2010:
                    return D.ChartPalette.Office2010;
                case L.ChartPalette.Orange:
                    return D.ChartPalette.Orange;
                case L.ChartPalette.OrangeRed:
                    return D.ChartPalette.OrangeRed;
                case L.ChartPalette.Organic:
                    return D.ChartPalette.Organic;
                case L.ChartPalette.Paper:
                    return D.ChartPalette.Paper;
                case L.ChartPalette.Red:
                    return D.ChartPalette.Red;
                case L.ChartPalette.RedOrange:
                    return D.ChartPalette.RedOrange;
                case L.ChartPalette.RedViolet:
                    return D.ChartPalette.RedViolet;
                case L.ChartPalette.Slate:
                    return D.ChartPalette.Slate;
                case L.ChartPalette.Slipstream:
                    return D.ChartPalette.Slipstream;
                case L.ChartPalette.Standard:
                    return D.ChartPalette.Standard;
                case L.ChartPalette.Superhero:
                    return D.ChartPalette.Superhero;
                case L.ChartPalette.Violet:
                    return D.ChartPalette.Violet;
                case L.ChartPalette.Violet2:
                    return D.ChartPalette.Violet2;
                case L.ChartPalette.Yellow:
                    return D.ChartPalette.Yellow;
                case L.ChartPalette.YellowOrange:
                    return D.ChartPalette.YellowOrange;
                case L.ChartPalette.Zen:
                    return D.ChartPalette.Zen;
                // Custom passes through as D.ChartPalette.Custom like every named scheme.
                case L.ChartPalette.Custom:
                    return D.ChartPalette.Custom;
                // A palette added to the legacy enum but not listed above lands here and throws,
                // rather than quietly falling back to Standard.
                default:
                    throw new ArgumentOutOfRangeException("palette");
            }
        }

        /// <summary>
        /// Chooses the current plot kind from two legacy inputs: the overall chart type and the
        /// per-plot chart type. The overall chart type only matters when the plot type is Column;
        /// every other plot type decides the result alone. Trace: (Line, Column) returns Line;
        /// (Line, Bar) skips the first block and returns Bar; (Pie, Column) finds no match in the
        /// first switch, falls through and returns Column.
        /// </summary>
        public static D.PlotType ConvertPlotType(L.ChartType chartType, L.PlotChartType type)
        {
            // Only a Column plot is refined by the chart type; for any other plot type the chart
            // type is ignored and is never checked for validity.
            if(type == L.PlotChartType.Column)
            {
                // This inner switch has no default, so a chart type other than the five listed
                // falls through to the second switch instead of throwing, and a Column plot then
                // stays Column.
                switch(chartType)
                {
                    case L.ChartType.Line:
                        return D.PlotType.Line;
                    case L.ChartType.Area:
                        return D.PlotType.Area;
                    case L.ChartType.Scatter:
                        return D.PlotType.Scatter;
                    case L.ChartType.HighLowOpenClose:
                        return D.PlotType.HighLowOpenClose;
                    case L.ChartType.Candlestick:
                        return D.PlotType.Candlestick;
                }
            }
            // Main mapping by plot type; it is reached both for non-Column plots and for Column
            // plots whose chart type had no special case above.
            switch(type)
            {
                // Custom has no counterpart of its own and is treated as a Column plot, so a
                // Custom legacy plot and a Column legacy plot with an unlisted chart type give the
                // same result.
                case L.PlotChartType.Custom:
                    return D.PlotType.Column;
                // Reached for a Column plot only when the first switch did not return, so this
                // case covers chart types outside Line, Area, Scatter, HighLowOpenClose and
                // Candlestick.
                case L.PlotChartType.Column:
                    return D.PlotType.Column;
                case L.PlotChartType.Bar:
                    return D.PlotType.Bar;
                case L.PlotChartType.Line:
                    return D.PlotType.Line;
                case L.PlotChartType.Pie:
                    return D.PlotType.Pie;
                case L.PlotChartType.Area:
                    return D.PlotType.Area;
                case L.PlotChartType.Pyramid:
                    return D.PlotType.Pyramid;
                case L.PlotChartType.Funnel:
                    return D.PlotType.Funnel;
                case L.PlotChartType.Scatter:
                    return D.PlotType.Scatter;
                case L.PlotChartType.Bubble:
                    return D.PlotType.Bubble;
                case L.PlotChartType.Gantt:
                    return D.PlotType.Gantt;
                case L.PlotChartType.Candlestick:
                    return D.PlotType.Candlestick;
                case L.PlotChartType.HighLowClose:
                    return D.PlotType.HighLowClose;
                case L.PlotChartType.HighLowOpenClose:
                    return D.PlotType.HighLowOpenClose;
                case L.PlotChartType.PolarColumn:
                    return D.PlotType.PolarColumn;
                case L.PlotChartType.PolarBar:
                    return D.PlotType.PolarBar;
                case L.PlotChartType.RadarArea:
                    return D.PlotType.RadarArea;
                case L.PlotChartType.RadarBubble:
                    return D.PlotType.RadarBubble;
                case L.PlotChartType.RadarScatter:
                    return D.PlotType.RadarScatter;
                case L.PlotChartType.RadarLine:
                    return D.PlotType.RadarLine;
                case L.PlotChartType.RangeArea:
                    return D.PlotType.RangeArea;
                case L.PlotChartType.RangeBar:
                    return D.PlotType.RangeBar;
                case L.PlotChartType.RangeColumn:
                    return D.PlotType.RangeColumn;
                case L.PlotChartType.Gauge:
                    return D.PlotType.Gauge;
                // Throws only for a plot type missing from this list; an unknown chart type alone
                // never reaches here with an exception of its own.
                default:
                    throw new ArgumentOutOfRangeException("type");
            }
        }

        /// <summary>
        /// Converts the axis coordinate mode, one of Cartesian, Radial or Polygonal, by name; any
        /// other value throws.
        /// </summary>
        public static D.AxisMode ConvertAxisMode(L.AxisMode mode)
        {
            switch(mode)
            {
                case L.AxisMode.Cartesian:
                    return D.AxisMode.Cartesian;
                case L.AxisMode.Radial:
                    return D.AxisMode.Radial;
                case L.AxisMode.Polygonal:
                    return D.AxisMode.Polygonal;
                default:
                    throw new ArgumentOutOfRangeException("mode");
            }
        }

        /// <summary>
        /// Converts how content that exceeds its area is handled; the three legacy modes map by
        /// name, and None is passed on as an explicit choice.
        /// </summary>
        public static D.ClippingMode ConvertClippingMode(L.ClippingMode mode)
        {
            switch(mode)
            {
                case L.ClippingMode.Clip:
                    return D.ClippingMode.Clip;
                case L.ClippingMode.Fit:
                    return D.ClippingMode.Fit;
                case L.ClippingMode.None:
                    return D.ClippingMode.None;
                default:
                    throw new ArgumentOutOfRangeException("mode");
            }
        }

        /// <summary>
        /// Converts how a line series is drawn between points; the plain, spline and three step
        /// variants map one to one.
        /// </summary>
        public static D.LineAspect ConvertLineAspect(L.LineAspect aspect)
        {
            switch(aspect)
            {
                case L.LineAspect.Default:
                    return D.LineAspect.Default;
                case L.LineAspect.Spline:
                    return D.LineAspect.Spline;
                case L.LineAspect.StepCenter:
                    return D.LineAspect.StepCenter;
                case L.LineAspect.StepLeft:
                    return D.LineAspect.StepLeft;
                case L.LineAspect.StepRight:
                    return D.LineAspect.StepRight;
                default:
                    throw new ArgumentOutOfRangeException("aspect");
            }
        }

        /// <summary>
        /// Converts how null data points are shown in a series; each of the three behaviours,
        /// connecting across, leaving a gap or plotting as zero, maps to the same-named member.
        /// </summary>
        public static D.ShowNulls ConvertShowNulls(L.ShowNulls type)
        {
            switch(type)
            {
                case L.ShowNulls.Connected:
                    return D.ShowNulls.Connected;
                case L.ShowNulls.Gaps:
                    return D.ShowNulls.Gaps;
                case L.ShowNulls.Zeros:
                    return D.ShowNulls.Zeros;
                default:
                    throw new ArgumentOutOfRangeException("type");
            }
        }

        /// <summary>
        /// Converts the policy for labels that collide; the four legacy policies map by name, and a
        /// value outside them throws instead of defaulting to Auto.
        /// </summary>
        public static D.OverlappingLabels ConvertOverlappingLabels(L.OverlappingLabels type)
        {
            switch(type)
            {
                case L.OverlappingLabels.Auto:
                    return D.OverlappingLabels.Auto;
                case L.OverlappingLabels.Show:
                    return D.OverlappingLabels.Show;
                case L.OverlappingLabels.Hide:
                    return D.OverlappingLabels.Hide;
                case L.OverlappingLabels.Reposition:
                    return D.OverlappingLabels.Reposition;
                default:
                    throw new ArgumentOutOfRangeException("type");
            }
        }

        /// <summary>
        /// Unlike the other methods, the input here is a grouping type nested in
        /// AggregatedField.DetailGrouping rather than a legacy chart enum, and the result is how
        /// series are arranged. The mapping is not one to one: both None and Cluster give Cluster,
        /// so the caller cannot tell from the result whether grouping was absent.
        /// </summary>
        public static D.Arrangement ConvertArrangement(AggregatedField.DetailGrouping.GroupType type)
        {
            switch(type)
            {
                // No grouping is treated as clustered placement, since the current definition enum
                // has no value for no grouping among the cases used here.
                case AggregatedField.DetailGrouping.GroupType.None:
                    return D.Arrangement.Cluster;
                case AggregatedField.DetailGrouping.GroupType.Cluster:
                    return D.Arrangement.Cluster;
                case AggregatedField.DetailGrouping.GroupType.Stack:
                    return D.Arrangement.Stack;
                default:
                    throw new ArgumentOutOfRangeException("type");
            }
        }

        /// <summary>
        /// Converts the aggregate used to place a reference line; the seven kinds map by name, and
        /// any parameter such as the percentile value is not handled by this method.
        /// </summary>
        public static D.ReferenceLineAggregateType ConvertReferenceLineAggregateType(L.ReferenceLineAggregateType type)
        {
            switch(type)
            {
                case L.ReferenceLineAggregateType.Average:
                    return D.ReferenceLineAggregateType.Average;
                case L.ReferenceLineAggregateType.Sum:
                    return D.ReferenceLineAggregateType.Sum;
                case L.ReferenceLineAggregateType.Count:
                    return D.ReferenceLineAggregateType.Count;
                case L.ReferenceLineAggregateType.Max:
                    return D.ReferenceLineAggregateType.Max;
                case L.ReferenceLineAggregateType.Min:
                    return D.ReferenceLineAggregateType.Min;
                case L.ReferenceLineAggregateType.Median:
                    return D.ReferenceLineAggregateType.Median;
                case L.ReferenceLineAggregateType.Percentile:
                    return D.ReferenceLineAggregateType.Percentile;
                default:
                    throw new ArgumentOutOfRangeException("type");
            }
        }

        /// <summary>
        /// Converts the overlay kind, covering reference lines and bands plus the trendline
        /// variants, by member name; only the kind is mapped, not any settings of the overlay.
        /// </summary>
        public static D.OverlayType ConvertOverlayType(L.OverlayType type)
        {
            switch(type)
            {
                case L.OverlayType.ReferenceLine:
                    return D.OverlayType.ReferenceLine;
                case L.OverlayType.ReferenceBand:
                    return D.OverlayType.ReferenceBand;
                case L.OverlayType.LinearTrendline:
                    return D.OverlayType.LinearTrendline;
                case L.OverlayType.ExponentialTrendline:
                    return D.OverlayType.ExponentialTrendline;
                case L.OverlayType.PowerTrendline:
                    return D.OverlayType.PowerTrendline;
                case L.OverlayType.LogarithmicTrendline:
                    return D.OverlayType.LogarithmicTrendline;
                case L.OverlayType.PolynomialTrendline:
                    return D.OverlayType.PolynomialTrendline;
                case L.OverlayType.FourierTrendline:
                    return D.OverlayType.FourierTrendline;
                case L.OverlayType.MovingAverageTrendline:
                    return D.OverlayType.MovingAverageTrendline;
                case L.OverlayType.CumulativeMovingAverageTrendline:
                    return D.OverlayType.CumulativeMovingAverageTrendline;
                case L.OverlayType.ExponentialMovingAverageTrendline:
                    return D.OverlayType.ExponentialMovingAverageTrendline;
                case L.OverlayType.WeightedMovingAverageTrendline:
                    return D.OverlayType.WeightedMovingAverageTrendline;
                case L.OverlayType.MovingAnnualTotalTrendline:
                    return D.OverlayType.MovingAnnualTotalTrendline;
                default:
                    throw new ArgumentOutOfRangeException("type");
            }
        }

        /// <summary>
        /// Converts where a data label sits relative to its point; the four legacy positions map by
        /// name and no other value is accepted.
        /// </summary>
        public static D.TextPosition ConvertTextPosition(L.TextPosition type)
        {
            switch(type)
            {
                case L.TextPosition.Auto:
                    return D.TextPosition.Auto;
                case L.TextPosition.Center:
                    return D.TextPosition.Center;
                case L.TextPosition.Inside:
                    return D.TextPosition.Inside;
                case L.TextPosition.Outside:
                    return D.TextPosition.Outside;
                // Like every other method here, an unlisted value throws with the parameter name
                // instead of falling back to Auto.
                default:
                    throw new ArgumentOutOfRangeException("type");
            }
        }
    }
}
