using System;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    #region LEVA

    /// <summary>
    /// ChartPalette enumeration applies to ActiveReports Chart.
    /// </summary>
    public enum ChartPalette
    {

        /// <summary>
        /// Aspect
        /// </summary>
        Aspect,
        /// <summary>
        /// Blue
        /// </summary>
        Blue,
        /// <summary>
        /// Blue2
        /// </summary>
        Blue2,
        /// <summary>
        /// BlueGreen
        /// </summary>
        BlueGreen,
        /// <summary>
        /// BlueWarm
        /// </summary>
        BlueWarm,
        /// <summary>
        /// Cerulan
        /// </summary>
        Cerulan,
        /// <summary>
        /// Cocoa
        /// </summary>
        Cocoa,
        /// <summary>
        /// Coral
        /// </summary>
        Coral,
        /// <summary>
        /// Cyborg
        /// </summary>
        Cyborg,
        /// <summary>
        /// Dark
        /// </summary>
        Dark,
        /// <summary>
        /// Darkly
        /// </summary>
        Darkly,
        /// <summary>
        /// Flatly
        /// </summary>
        Flatly,
        /// <summary>
        /// Grayscale
        /// </summary>
        Grayscale,
        /// <summary>
        /// Green
        /// </summary>
        Green,
        /// <summary>
        /// GreenYellow
        /// </summary>
        GreenYellow,
        /// <summary>
        /// HighContrast
        /// </summary>
        HighContrast,
        /// <summary>
        /// Light
        /// </summary>
        Light,
        /// <summary>
        /// Marquee
        /// </summary>
        Marquee,
        /// <summary>
        /// Median
        /// </summary>
        Median,
        /// <summary>
        /// Midnight
        /// </summary>
        Midnight,
        /// <summary>
        /// Modern
        /// </summary>
        Modern,
        /// <summary>
        /// Office
        /// </summary>
        Office,
        /// <summary>
        /// Office2010
        /// </summary>
        Office2010,
        /// <summary>
        /// Orange
        /// </summary>
        Orange,
        /// <summary>
        /// OrangeRed
        /// </summary>
        OrangeRed,
        /// <summary>
        /// Organic
        /// </summary>
        Organic,
        /// <summary>
        /// Paper
        /// </summary>
        Paper,
        /// <summary>
        /// Red
        /// </summary>
        Red,
        /// <summary>
        /// RedOrange
        /// </summary>
        RedOrange,
        /// <summary>
        /// RedViolet
        /// </summary>
        RedViolet,
        /// <summary>
        /// Slate
        /// </summary>
        Slate,
        /// <summary>
        /// Slipstream
        /// </summary>
        Slipstream,
        /// <summary>
        /// Standard
        /// </summary>
        Standard,
        /// <summary>
        /// Superhero
        /// </summary>
        Superhero,
        /// <summary>
        /// Violet
        /// </summary>
        Violet,
        /// <summary>
        /// Violet2
        /// </summary>
        Violet2,
        /// <summary>
        /// Yellow
        /// </summary>
        Yellow,
        /// <summary>
        /// YellowOrange
        /// </summary>
        YellowOrange,
        /// <summary>
        /// Zen
        /// </summary>
        Zen,
        /// <summary>
        /// Custom
        /// </summary>
        Custom,
    }

    /// <summary>
    /// Clipping mode for images
    /// </summary>
    public enum ClippingMode
    {
        /// <summary>
        /// Clip
        /// </summary>
        Clip,
        /// <summary>
        /// Fit
        /// </summary>
        Fit,
        /// <summary>
        /// Actual Size
        /// </summary>
        None
    }

    /// <summary>
    /// Specifies whether to create a row or column for each group.
    /// </summary>
    public enum DetailLevel
    {
        /// <summary>
        /// Total, all rows or columns created.
        /// </summary>
        Total,
        /// <summary>
        /// Group, row or column per each group created.
        /// </summary>
        Group
    }

    /// <summary>
    /// Show item in front or back of overlapped chart items.
    /// </summary>
    public enum DisplayType
    {
        /// <summary>
        /// Front
        /// </summary>
        Front,
        /// <summary>
        /// Back
        /// </summary>
        Back
    }


    /// <summary>
    /// HAlign
    /// </summary>
    public enum HAlign
    {
        /// <summary>
        /// Center.
        /// </summary>
        Center,
        /// <summary>
        /// Horizontal align left.
        /// </summary>
        Left,
        /// <summary>
        /// Horizontal align right.
        /// </summary>
        Right
    }

    /// <summary>
    /// LabelLayoutMode is part of the configuration for the ActiveReports chart.
    /// </summary>
    public enum LabelLayoutMode
    {
        /// <summary>
        /// No label layout.
        /// </summary>
        None,

        /// <summary>
        /// Default
        /// </summary>
        Default,
        /// <summary>
        /// Clip
        /// </summary>
        Clip,
        /// <summary>
        /// Ellipsis
        /// </summary>
        Ellipsis,
        /// <summary>
        /// Wrap
        /// </summary>
        Wrap
    }

    /// <summary>
    /// LegendMode specifies the type of legend for the series of the ActiveReports chart.
    /// </summary>
    public enum LegendMode
    {
        /// <summary>
        /// Only one legend item per chart.
        /// </summary>
        None,
        /// <summary>
        /// One legend item per data point.
        /// </summary>
        DataValues,
        /// <summary>
        /// One legend item per category.
        /// </summary>
        SeriesGroups
        ,/// <summary>
        /// Custom
        /// </summary>
        Custom
    }

    /// <summary>
    /// Legend type for automatic legends in ActiveReports chart.
    /// </summary>
    [Flags]
    public enum LegendType
    {
        /// <summary>
        /// Color
        /// </summary>
        Color = 1,
        /// <summary>
        /// Shape
        /// </summary>
        Shape = 2,
        /// <summary>
        /// Size
        /// </summary>
        Size = 4
    }

    /// <summary>
    /// The type of how to interpolate the line.
    /// </summary>
    public enum LineAspect
    {
        /// <summary>
        /// Default interpolation type.
        /// </summary>
        Default,
        /// <summary>
        /// The points are connected by smooth curve which passes exactly through the
        /// given points and has smooth slope continuity.
        /// </summary>
        Spline,
        /// <summary>
        /// The points are connected by step function where the horizontal step passes through the center of 2 points.
        /// </summary>
        StepCenter,
        /// <summary>
        /// The points are connected by step function where the
        /// vertical step passes to the left of the second point.
        /// </summary>
        StepLeft,
        /// <summary>
        /// The points are connected by step function where the
        /// vertical step passes to the right of the first point.
        /// </summary>
        StepRight
    }

    /// <summary>
    /// How to render the line.
    /// </summary>
    public enum LinePosition
    {
        /// <summary>
        /// The line is rendered based on the type of chart. If it's
        /// a bar chart, then the line is rendered at the center of the bar,
        /// otherwise the line is rendered at the given value.
        /// </summary>
        Auto,
        /// <summary>
        /// The line is drawn at the center of a Column- or Bar graph series.
        /// When the line is used in connection with another type of graph, the
        /// setting has no effect.
        /// </summary>
        Center
    }

    /// <summary>
    /// The line style.
    /// </summary>
    public enum LineStyle
    {
        /// <summary>Style is taken from script.</summary>
        None,
        /// <summary>Dotted line.</summary>
        Dotted,
        /// <summary>Dashed line.</summary>
        Dashed,
        /// <summary>Solid line.</summary>
        Solid,
        /// <summary>Dashed, dotted line.</summary>
        DashDot,
        /// <summary>Dashed, dotted, dotted line.</summary>
        DashDotDot
    }

    /// <summary>
    /// The type of data point marker used by chart's markers.
    /// </summary>
    public enum MarkerShape
    {
        /// <summary>
        /// An appropriate shape for the chart type.
        /// </summary>
        Auto,
        /// <summary>
        /// A small dot.
        /// </summary>
        Dot,
        /// <summary>
        /// A box shape.
        /// </summary>
        Box,
        /// <summary>
        /// A diamond shape.
        /// </summary>
        Diamond,
        /// <summary>
        /// A triangle shape.
        /// </summary>
        Triangle,
        /// <summary>
        /// An "X" shape.
        /// </summary>
        X,
        /// <summary>
        /// A "-" shape.
        /// </summary>
        Dash,
        /// <summary>
        /// A "+" shape.
        /// </summary>
        Plus
    }

    /// <summary>
    /// The layout direction of the Legend.
    /// </summary>
    public enum Orientation
    {
        /// <summary>Legend items are displayed horizontally.</summary>
        Horizontal,
        /// <summary>Legend items are displayed vertically.</summary>
        Vertical
    }

    /// <summary>
    /// How tick mark labels are displayed when axis labels overlap.
    /// </summary>
    public enum OverlappingLabels
    {
        /// <summary>
        /// Determine setup for overlapping labels automatically.
        /// </summary>
        Auto = 0,
        /// <summary>
        /// Show all labels, possibly overlapping.
        /// </summary>
        Show,
        /// <summary>
        /// Hide overlapping tick mark labels.
        /// </summary>
        Hide,
        /// <summary>
        /// Reposition to avoid overlapping.
        /// </summary>
        Reposition,
    }

    /// <summary>
    /// Specifies the type of an overlay object.
    /// </summary>
    public enum OverlayType
    {
        /// <summary>
        /// Reference line
        /// </summary>
        ReferenceLine,
        /// <summary>
        /// Reference band
        /// </summary>
        ReferenceBand,
        /// <summary>
        /// (type=linearTrendLine) – linear : f(x) = A + Bx - trendline is a straight line
        /// </summary>
        LinearTrendline,
        /// <summary>
        /// (type=exponentialTrendline) - exponential : f(x) = Ae^Bx - trend line is continuously increasing (or decreasing) at an ever-increasing rate
        /// </summary>
        ExponentialTrendline,
        /// <summary>
        /// (type=powerTrendline) - power : f(x) = Ax^B - trendline is a power curve,
        /// </summary>
        PowerTrendline,
        /// <summary>
        /// (type=logarithmicTrendline) - logarithmic : f(x) = A + Ln(Bx) - trendline will increase or decrease at a steady rate.
        /// </summary>
        LogarithmicTrendline,
        /// <summary>
        /// (type=polynomialTrendline) - polynomial : f(x) = A + Bx + Cx^2 + ... trend line is a curve with multiple peaks and/or valleys.
        /// </summary>
        PolynomialTrendline,
        /// <summary>
        /// (type=fourierTrendline) - fourier : f(x) = A + Bsin(Cx) + Dcos(Cx), The graph looks like a repeated hump or hill and is ideal for representing weather changes.
        /// </summary>
        FourierTrendline,
        /// <summary>
        /// Simple moving average
        /// </summary>
        MovingAverageTrendline,
        /// <summary>
        /// (type=cumulativeMovingAverage) - cumulative moving average : SMA = (CP1 + CP2 + ...+ CPn)/n where CP1, CP2, ... CPn are calculation periods from time 1 to time n, and n is the total number of time periods. ValueField (or close field for stock chart) is used to calculate the average.
        /// </summary>
        CumulativeMovingAverageTrendline,
        /// <summary>
        /// (type=exponentialMovingAverage) - exponential moving average : EMA(t) = α * X(t) + (1 - α) * EMA(t - 1). In this formula, X(t) is the value of the initial period. α is an adjustable smoothing factor. EMA(t - 1) is the value of the previous EMA period before period t. ValueField (or close field for stock chart) is used to calculate the average.
        /// </summary>
        ExponentialMovingAverageTrendline,
        /// <summary>
        /// (type=weightedMovingAverage) - weighted moving average : WMA = (Wn * Xn + Wn-1 * Xn-1 + ...+ W1 * X1)/(Wn + Wn-1 + ... + W1), where Wn, Wn-1, ... W1 are weights in order of n, n-1, ..., 1 and Xn, Xn-1, ..., X1 are calculation periods in order of n, n-1, ..., 1. ValueField (or close field for stock chart) is used to calculate the average.
        /// </summary>
        WeightedMovingAverageTrendline,
        /// <summary>
        /// (type=movingAnnualTotal) - moving annual total : uses period to determine the marching moving window interval for each point. Especially suitable for aggregating seasonal fluctuating data. For example: If the interval is 12 months, then the first point on the trendline is obtained by averaging the values of the first 12 points. The second point is the average of the value of the first 12 points, excluding the first point, and adding the thirteenth point, and so on. Thus, the calculated moving volume always adds points that have been averaged and eliminates the beginning points. This causes the value of the moving total to vary with seasonal changes and thereby producing a smooth curve showing the change in trend.
        /// </summary>
        MovingAnnualTotalTrendline
    }

    /// <summary>
    /// The plot types of ActiveReports chart.
    /// </summary>
    public enum PlotType
    {
        /// <summary>Column graph.</summary>
        Column,
        /// <summary>Bar graph.</summary>
        Bar,
        /// <summary>Line graph.</summary>
        Line,
        /// <summary>Pie graph.</summary>
        Pie,
        /// <summary>Area graph.</summary>
        Area,
        /// <summary>Unsupported. Pyramid graph.</summary>
        Pyramid,
        /// <summary>Unsupported. Funnel graph.</summary>
        Funnel,
        /// <summary>Scatter XY plot.</summary>
        Scatter,
        /// <summary>Unsupported. Bubble chart.</summary>
        Bubble,
        /// <summary>Unsupported. Gantt chart.</summary>
        Gantt,
        /// <summary>Unsupported. Candlestick chart for stocks.</summary>
        Candlestick,
        /// <summary>High-Low-Close chart for stocks.</summary>
        HighLowClose,
        /// <summary>Unsupported</summary>
        HighLowOpenClose,
        /// <summary>Polar graph.</summary>
        PolarColumn,
        /// <summary>Polar graph.</summary>
        PolarBar,
        /// <summary>Radar graph.</summary>
        RadarArea,
        /// <summary>Unsupported. Radar graph.</summary>
        RadarBubble,
        /// <summary>Unsupported. Radar graph.</summary>
        RadarScatter,
        /// <summary>Radar graph.</summary>
        RadarLine,
        /// <summary>Range Area chart variant.</summary>
        RangeArea,
        /// <summary>Range Bar chart variant.</summary>
        RangeBar,
        /// <summary>Range Column chart variant.</summary>
        RangeColumn,
        /// <summary>Unsupported. Gauge chart.</summary>
        Gauge
    }

    /// <summary>
    /// The position of the Legend.
    /// </summary>
    public enum Position
    {
        /// <summary>The chart axis which represents the bottom boundary of the chart's plots area.</summary>
        Bottom,
        /// <summary>The chart axis which represents the left boundary of the chart's plots area.</summary>
        Left,
        /// <summary>The chart axis which represents the right boundary of the chart's plots area.</summary>
        Right,
        /// <summary>The chart axis which represents the top boundary of the chart's plots area.</summary>
        Top
    }
    /// <summary>
    /// Reference line aggregation type for automatic reference lines.
    /// </summary>
    public enum ReferenceLineAggregateType
    {
        /// <summary>Sum of group data values.</summary>
        Sum,
        /// <summary>Count function.</summary>
        Count,
        /// <summary>Average of group data values.</summary>
        Average,
        /// <summary>Max value from the group.</summary>
        Max,
        /// <summary>Min value from the group.</summary>
        Min,
        /// <summary>Median value from the group.</summary>
        Median,
        /// <summary>Percentile of group data values.</summary>
        Percentile
    }

    /// <summary>
    /// Determines what is displayed for NULL series.
    /// </summary>
    public enum ShowNulls
    {
        /// <summary>
        /// NULL points are ignored and the line is interpolated.
        /// </summary>
        Connected,
        /// <summary>
        /// To visually indicate that no data is present, there will the effect
        /// of there being a break between two points.
        /// </summary>
        Gaps,
        /// <summary>
        /// NULL points are set to 0, thereby showing possible negative space.
        /// </summary>
        Zeros
    }

    /// <summary>
    /// Specifies how data is sorted.
    /// </summary>
    public enum SortType
    {
        /// <summary>
        /// No sorting.
        /// </summary>
        None,
        /// <summary>
        /// Ascending order.
        /// </summary>
        Ascending,
        /// <summary>
        /// Descending order.
        /// </summary>
        Descending,
    }

    /// <summary>
    /// Styles for positioning text. Auto means the chart picks a position for the text.
    /// </summary>
    public enum TextPosition
    {
        /// <summary>
        /// Auto
        /// </summary>
        Auto,
        /// <summary>
        /// Center. 
        /// </summary>
        Center,
        /// <summary>
        /// Inside. 
        /// </summary>
        Inside,
        /// <summary>
        /// Outside. 
        /// </summary>
        Outside
    }

    /// <summary>
    /// Tick mark styles.
    /// </summary>
    public enum TickMark
    {
        /// <summary>
        /// None.
        /// </summary>
        None,
        /// <summary>
        /// Cross.
        /// </summary>
        Cross,
        /// <summary>
        /// Inside.
        /// </summary>
        Inside,
        /// <summary>
        /// Outside.
        /// </summary>
        Outside
    }

    /// <summary>
    /// Vertical alignment options.
    /// </summary>
    public enum VAlign
    {
        /// <summary>
        /// Vertical align bottom.
        /// </summary>
        Bottom,
        /// <summary>
        /// Vertical align middle.
        /// </summary>
        Middle,
        /// <summary>
        /// Vertical align top.
        /// </summary>
        Top
    }

    /// <summary>
    /// Value axis scales.
    /// </summary>
    public enum ValueScaleType
    {

        /// <summary>
        /// Linear.
        /// </summary>
        Linear,
        /// <summary>
        /// Logarithmic.
        /// </summary>
        Logarithmic,
        /// <summary>
        /// Ordinal.
        /// </summary>
        Ordinal,
        /// <summary>
        /// Percentage.
        /// </summary>
        Percentage
    }
    #endregion
}
