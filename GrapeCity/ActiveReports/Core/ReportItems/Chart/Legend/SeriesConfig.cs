using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
    using Action = GrapeCity.ActiveReports.PageReportModel.Action;
    using Border = GrapeCity.ActiveReports.PageReportModel.Border;
    using Style = GrapeCity.ActiveReports.PageReportModel.Style;

    /// <summary>
    /// Defines the chart bar properties.
    /// </summary>
    internal class BarShapeSettings
    {
        /// <summary>
        /// The DefaultValue attributes repeat the initializer values. A serializer that skips
        /// values equal to DefaultValue treats 0.55 as unset, so the two must change together.
        /// </summary>
        [DefaultValue(0.55)]
        public double? BottomWidth { get; set; } = 0.55d;

        [DefaultValue(1d)]
        public double? NeckHeight { get; set; } = 1d;

        [DefaultValue(0d)]
        public double? Overlap { get; set; } = 0d;

        [DefaultValue(0.55)]
        public double? TopWidth { get; set; } = 0.55d;

        [DefaultValue(0.55)]
        public double? Width { get; set; } = 0.55d;
    }

    /// <summary>
    /// Defines the chart legend properties.
    /// </summary>
    internal class LegendLayout5
    {
        /// <summary>
        /// The legend is visible by default, laid out vertically at the right, with text wrapping
        /// on.
        /// </summary>
        bool hidden;
        Orientation orientation = Orientation.Vertical;
        Position position = Position.Right;
        Style style = new Style();
        Style textStyle = new Style();
        Style titleStyle = new Style();
        bool wrapping = true;

        /// <summary>
        /// Specifies whether the legend is visible on the chart.
        /// </summary>
        public bool Hidden
        {
            get
            {
                return this.hidden;
            }

            set
            {
                this.hidden = value;
            }
        }

        /// <summary>
        /// Orientation of the legend.
        /// </summary>
        public Orientation Orientation
        {
            get
            {
                return this.orientation;
            }

            set
            {
                this.orientation = value;
            }
        }

        /// <summary>
        /// Position of the legend in a chart.
        /// </summary>
        public Position Position
        {
            get
            {
                return this.position;
            }

            set
            {
                this.position = value;
            }
        }

        /// <summary>
        /// Style of the legend.
        /// </summary>
        public Style Style
        {
            get
            {
                return this.style;
            }

            set
            {
                this.style = value;
            }
        }

        /// <summary>
        /// TextStyle of the legend.
        /// </summary>
        public Style TextStyle
        {
            get
            {
                return this.textStyle;
            }

            set
            {
                this.textStyle = value;
            }
        }

        /// <summary>
        /// TitleStyle of the legend.
        /// </summary>
        public Style TitleStyle
        {
            get
            {
                return this.titleStyle;
            }

            set
            {
                this.titleStyle = value;
            }
        }

        /// <summary>
        /// Specifies whether the legend text should wrap on chart resizing.
        /// </summary>
        public Boolean Wrapping
        {
            get
            {
                return this.wrapping;
            }

            set
            {
                this.wrapping = value;
            }
        }

        /// <summary>
        /// Sets the default values for the legend.
        /// </summary>
        /// <returns>The legend with default values set.</returns>
        public LegendLayout5 SetDefault()
        {
            // The font sizes are assigned in place on the current Style objects. If a setter has
            // replaced a style with null, this throws NullReferenceException.
            Style.FontSize = ChartRegion.DefaultFontSize;
            TextStyle.FontSize = ChartRegion.DefaultFontSize;
            TitleStyle.FontSize = ChartRegion.DefaultFontSize;

            // Padding is reset on the legend box style only. The text and title styles keep
            // whatever padding they already have.
            Style.SetPaddings(ChartRegion.DefaultPadding);

            return this;
        }
    }

    /// <summary>
    /// Defines the chart legend properties.
    /// </summary>
    internal class LegendOptions2
    {
        ExpressionInfo title;
        bool hidden;
        /// <summary>
        /// Max width and height both start at 1. The unit, or whether this is a fraction of the
        /// chart, is decided by whatever reads these values.
        /// </summary>
        Double? maxWidth = 1;
        Double? maxHeight = 1;
        Orientation orientation = Orientation.Vertical;
        Position position = Position.Right;
        Style style = new Style();
        Style textStyle = new Style();
        Style titleStyle = new Style();
        LegendType type = LegendType.Color;
        /// <summary>
        /// The icon colour starts as the constant expression "Black", so the legend icon has a
        /// colour even when none is configured.
        /// </summary>
        ExpressionInfo iconColor = ExpressionInfo.FromString("Black");
        /// <summary>
        /// The collection is readonly and has only a getter. Callers change its contents but never
        /// replace it, so it is never null.
        /// </summary>
        private readonly Collection<RangeOption> rangeOptions = new Collection<RangeOption>();

        /// <summary>
        /// This internal accessor returns the same field as Title. It may be null, because title
        /// has no initializer.
        /// </summary>
        internal ExpressionInfo TitleExpression
        {
            get { return this.title; }
        }

        /// <summary>
        /// Specifies whether the legend is visible on the chart.
        /// </summary>
        public bool Hidden
        {
            get
            {
                return this.hidden;
            }

            set
            {
                this.hidden = value;
            }
        }

        /// <summary>
        /// Orientation of the legend.
        /// </summary>
        public Orientation Orientation
        {
            get
            {
                return this.orientation;
            }

            set
            {
                this.orientation = value;
            }
        }

        /// <summary>
        /// Position of the legend in a chart.
        /// </summary>
        public Position Position
        {
            get
            {
                return this.position;
            }

            set
            {
                this.position = value;
            }
        }

        /// <summary>
        /// The ranges specified for the color legend.
        /// </summary>
        public Collection<RangeOption> RangeOptions
        {
            get { return this.rangeOptions; }
        }

        /// <summary>
        /// Style of the legend.
        /// </summary>
        public Style Style
        {
            get
            {
                return this.style;
            }

            set
            {
                this.style = value;
            }
        }

        /// <summary>
        /// TextStyle of the legend.
        /// </summary>
        public Style TextStyle
        {
            get
            {
                return this.textStyle;
            }

            set
            {
                this.textStyle = value;
            }
        }

        /// <summary>
        /// Title of the legend.
        /// </summary>
        public ExpressionInfo Title
        {
            get
            {
                return this.title;
            }

            set
            {
                this.title = value;
            }
        }


        /// <summary>
        /// TitleStyle of the legend.
        /// </summary>
        public Style TitleStyle
        {
            get
            {
                return this.titleStyle;
            }

            set
            {
                this.titleStyle = value;
            }
        }

        /// <summary>
        /// Gets set value indicating legend type. color or symbol.
        /// </summary>
        public LegendType Type
        {
            get
            {
                return this.type;
            }

            set
            {
                this.type = value;
            }
        }

        /// <summary>
        /// Color of the legend icon.
        /// </summary>
        public ExpressionInfo IconColor
        {
            get
            {
                return this.iconColor;
            }

            set
            {
                this.iconColor = value;
            }
        }

        /// <summary>
        /// Gets or sets the maximum width size for a Legend.
        /// </summary>
        public Double? MaxWidth
        {
            get { return this.maxWidth; }
            set { this.maxWidth = value; }
        }

        /// <summary>
        /// Gets or sets the maximum height size for a Legend.
        /// </summary>
        public Double? MaxHeight
        {
            get { return this.maxHeight; }
            set { this.maxHeight = value; }
        }

        /// <summary>
        /// Sets the default values for the legend.
        /// </summary>
        /// <returns>The legend with default values set.</returns>
        public LegendOptions2 SetDefault()
        {
            // The font sizes are written in place on the current Style objects, so a null assigned
            // through a setter makes this throw. Title, icon colour, max sizes and range options
            // are left untouched.
            Style.FontSize = ChartRegion.DefaultFontSize;
            TextStyle.FontSize = ChartRegion.DefaultFontSize;
            TitleStyle.FontSize = ChartRegion.DefaultFontSize;

            // Padding is reset on the legend box style only. The text and title styles keep
            // whatever padding they already have.
            Style.SetPaddings(ChartRegion.DefaultPadding);

            return this;
        }
    }

    /// <summary>
    /// Defines extension methods for chart legend properties.
    /// </summary>
    internal static class StyleExtensions
    {
        /// <summary>
        /// Sets padding value for each side of the style.
        /// </summary>
        /// <param name="style">The style to set paddings.</param>
        /// <param name="left">Left padding in points.</param>
        /// <param name="right">Right padding in points.</param>
        /// <param name="top">Top padding in points.</param>
        /// <param name="bottom">Bottom padding in points.</param>
        public static void SetPaddings(this Style style, int left, int right, int top, int bottom)
        {
            // Each side is written as an integer with a "pt" suffix. For example, 4 becomes "4pt".
            // Only whole points can be set this way, and the current culture's integer formatting
            // is used.
            style.PaddingLeft = string.Format("{0}pt", left);
            style.PaddingRight = string.Format("{0}pt", right);
            style.PaddingTop = string.Format("{0}pt", top);
            style.PaddingBottom = string.Format("{0}pt", bottom);
        }

        /// <summary>
        /// Sets the padding value for each side of the style.
        /// </summary>
        /// <param name="style">The style to set paddings.</param>
        /// <param name="padding">The value to set paddings (in points).</param>
        public static void SetPaddings(this Style style, int padding)
        {
            // This applies the same value to all four sides. A padding of 2 gives "2pt" on the
            // left, right, top and bottom.
            style.SetPaddings(padding, padding, padding, padding);
        }
    }

    /// <summary>
    /// Defines the chart legend color range properties.
    /// </summary>
    internal class RangeOption
    {
        /// <summary>
        /// Only an upper bound is stored. Any lower bound of a range has to come from the previous
        /// entry in RangeOptions, so the order of entries matters.
        /// </summary>
        double to;
        string title;

        /// <summary>
        /// The maximum value of the range.
        /// </summary>
        public double To
        {
            get
            {
                return this.to;
            }

            set
            {
                this.to = value;
            }
        }

        /// <summary>
        /// The display name of the range in the legend.
        /// </summary>
        public string Title
        {
            get
            {
                return this.title;
            }

            set
            {
                this.title = value;
            }
        }
    }

    /// <summary>
    /// Defines the chart series properties.
    /// </summary>
    internal class ChartSeries5
    {
        /// <summary>
        /// The name starts as an empty string rather than null. The setter still accepts null.
        /// </summary>
        string name = "";
        /// <summary>
        /// Encodings and config are created with each series, so a new series can be configured
        /// without further allocation. SetDefault resets only the config.
        /// </summary>
        SeriesDefinition3 encodings = new SeriesDefinition3();
        SeriesConfig config = new SeriesConfig();

        PlotChartType plotChartType;
        PlotChartSubtype plotChartSubtype;
        ChartType type;

        /// <summary>
        /// Gets or sets the Plot ChartType
        /// </summary>
        public PlotChartType PlotChartType
        {
            get
            {
                return this.plotChartType;
            }
            set
            {
                this.plotChartType = value;
            }
        }

        /// <summary>
        /// Gets or sets the ChartSubtype
        /// </summary>
        public PlotChartSubtype PlotChartSubtype
        {
            get
            {
                return this.plotChartSubtype;
            }
            set
            {
                this.plotChartSubtype = value;
            }
        }

        /// <summary>
        /// Gets or sets the ChartType
        /// </summary>
        public ChartType Type
        {
            get
            {
                return this.type;
            }
            set
            {
                this.type = value;
            }
        }

        /// <summary>
        /// Gets or sets the Series Name
        /// </summary>
        public string Name
        {
            get
            {
                return this.name;
            }
            set
            {
                this.name = value;
            }
        }

        /// <summary>
        /// A collection of Fields to chart.
        /// </summary>
        public SeriesDefinition3 Encodings
        {
            get
            {
                return this.encodings;
            }
            set
            {
                this.encodings = value;
            }
        }

        /// <summary>
        /// Gets the additional chart Properties.
        /// </summary>
        public SeriesConfig Config
        {
            get
            {
                return this.config;
            }
            set
            {
                this.config = value;
            }
        }

        /// <summary>
        /// Sets the default values for the series.
        /// </summary>
        public ChartSeries5 SetDefault()
        {
            // Only the config is reset. Name, chart types and encodings keep their current values.
            this.Config.SetDefault();
            return this;
        }
    }

    /// <summary>
    /// Defines the chart series config properties.
    /// </summary>
    internal class SeriesConfig
    {
        #region Fields

        /// <summary>
        /// This sets the initial SymbolSize. The property setter does not enforce a minimum, so
        /// zero or negative values are stored as given.
        /// </summary>
        const int DefaultSymbolSize = 10;

        int symbolSize = DefaultSymbolSize;
        Action action = new Action();
        bool barLines;
        /// <summary>
        /// Bar lines get a solid border from the start. Setting BarLines to true then draws visible
        /// lines without the caller also setting a border style.
        /// </summary>
        Style barLineStyle = new Style
        {
            Border = new Border
            {
                Style = "Solid"
            }
        };
        /// <summary>
        /// Every shape value is nulled here, so a series config never carries the 0.55/1/0 defaults
        /// that a fresh BarShapeSettings has. Null reads as "not set", and whatever consumes these
        /// values must supply its own fallback.
        /// </summary>
        BarShapeSettings bar = new BarShapeSettings
        {
            TopWidth = null,
            BottomWidth = null,
            NeckHeight = null,
            Overlap = null,
            Width = null
        };
        ClippingMode clippingMode;
        double offset;

        /// <summary>
        /// Null points are shown as gaps unless the caller changes this.
        /// </summary>
        ShowNulls showNulls = ShowNulls.Gaps;
        bool radial;

        AxisMode axisMode = AxisMode.Cartesian;
        int startAngle;
        /// <summary>
        /// A sweep of 360 together with a start angle of 0 covers a full circle. The setter accepts
        /// any int without range checks.
        /// </summary>
        int sweep = 360;

        double innerRadius;

        Style style = new Style();
        Style symbolStyle = new Style();
        SymbolShape symbolShape;
        bool swapAxes;
        bool symbols;
        LineAspect lineAspect;

        LabelOptions3 text = new LabelOptions3();
        TooltipOptions tooltip = new TooltipOptions();

        /// <summary>
        /// Series and symbol opacity both start fully opaque at 1. The setters do not clamp values
        /// to any range.
        /// </summary>
        double opacity = 1;
        double symbolOpacity = 1;

        /// <summary>
        /// The rule, overlay, pointer and custom label collections are readonly and exposed through
        /// getters only. Callers fill them in place, and they are never null.
        /// </summary>
        private readonly Collection<ChartRule> rules = new Collection<ChartRule>();
        private readonly Collection<OverlayDefinition2> overlays = new Collection<OverlayDefinition2>();
        private readonly Collection<GaugeNeedle> pointers = new Collection<GaugeNeedle>();
        private readonly Collection<GaugeLabel> customLabels = new Collection<GaugeLabel>();
        bool unpivotData = false;

        #endregion

        #region Properties
        /// <summary>
        /// Gets or sets the size of the symbol.
        /// </summary>
        public int SymbolSize
        {
            get
            {
                return this.symbolSize;
            }
            set
            {
                this.symbolSize = value;
            }
        }

        /// <summary>
        /// Gets or sets the action configuration.
        /// </summary>
        public Action Action
        {
            get
            {
                return this.action;
            }
            set
            {
                this.action = value;
            }
        }

        /// <summary>
        /// Gets or sets whether the bar lines are enabled.
        /// </summary>
        public bool BarLines
        {
            get
            {
                return this.barLines;
            }
            set
            {
                this.barLines = value;
            }
        }

        /// <summary>
        /// Gets or sets the style of the bar lines.
        /// </summary>
        public Style BarLineStyle
        {
            get
            {
                return this.barLineStyle;
            }
            set
            {
                this.barLineStyle = value;
            }
        }

        /// <summary>
        /// Gets or sets the bar series chart properties.
        /// </summary>
        public BarShapeSettings Bar
        {
            get
            {
                return this.bar;
            }
            set
            {
                this.bar = value;
            }
        }

        /// <summary>
        /// Gets or sets the clipping mode.
        /// </summary>
        public ClippingMode ClippingMode
        {
            get
            {
                return this.clippingMode;
            }
            set
            {
                this.clippingMode = value;
            }
        }

        /// <summary>
        /// Gets or sets the offset.
        /// </summary>
        [DefaultValue(0d)]
        public double Offset
        {
            get
            {
                return this.offset;
            }
            set
            {
                this.offset = value;
            }
        }

        /// <summary>
        /// Gets or sets the null related settings.
        /// </summary>
        public ShowNulls ShowNulls
        {
            get
            {
                return this.showNulls;
            }
            set
            {
                this.showNulls = value;
            }
        }

        /// <summary>
        ///  Gets or sets whether the chart is radial.
        /// </summary>
        public bool Radial
        {
            get
            {
                return this.radial;
            }
            set
            {
                this.radial = value;
            }
        }

        /// <summary>
        /// Gets or sets the cartesian mode
        /// </summary>
        public AxisMode AxisMode
        {
            get
            {
                return this.axisMode;
            }
            set
            {
                this.axisMode = value;
            }
        }

        /// <summary>
        /// Gets or sets the start angle.
        /// </summary>
        public int StartAngle
        {
            get
            {
                return this.startAngle;
            }
            set
            {
                this.startAngle = value;
            }
        }

        /// <summary>
        /// Gets or sets the sweep.
        /// </summary>
        public int Sweep
        {
            get
            {
                return this.sweep;
            }
            set
            {
                this.sweep = value;
            }
        }

        /// <summary>
        /// Gets or sets the inner radius.
        /// </summary>
        public double InnerRadius
        {
            get
            {
                return this.innerRadius;
            }
            set
            {
                this.innerRadius = value;
            }
        }

        /// <summary>
        /// Gets or sets the series style.
        /// </summary>
        public Style Style
        {
            get
            {
                return this.style;
            }
            set
            {
                this.style = value;
            }
        }

        /// <summary>
        /// Gets or sets the style of symbols.
        /// </summary>
        public Style SymbolStyle
        {
            get
            {
                return this.symbolStyle;
            }
            set
            {
                this.symbolStyle = value;
            }
        }

        /// <summary>
        /// Gets or sets the shape given to the symbol.
        /// </summary>
        public SymbolShape SymbolShape
        {
            get
            {
                return this.symbolShape;
            }
            set
            {
                this.symbolShape = value;
            }
        }

        /// <summary>
        /// Gets or sets whether the x and y axes should be swapped.
        /// </summary>
        public bool SwapAxes
        {
            get
            {
                return this.swapAxes;
            }
            set
            {
                this.swapAxes = value;
            }
        }

        /// <summary>
        /// Gets or sets whether symbols are enabled.
        /// </summary>
        public bool Symbols
        {
            get
            {
                return this.symbols;
            }
            set
            {
                this.symbols = value;
            }
        }

        /// <summary>
        /// Gets or sets the line shape.
        /// </summary>
        public LineAspect LineAspect
        {
            get
            {
                return this.lineAspect;
            }
            set
            {
                this.lineAspect = value;
            }
        }

        /// <summary>
        /// Gets or sets the series text properties.
        /// </summary>
        public LabelOptions3 Text
        {
            get
            {
                return this.text;
            }
            set
            {
                this.text = value;
            }
        }

        /// <summary>
        /// Gets or sets the tooltip configuration.
        /// </summary>
        public TooltipOptions Tooltip
        {
            get
            {
                return this.tooltip;
            }
            set
            {
                this.tooltip = value;
            }
        }

        /// <summary>
        /// The chart opacity.
        /// </summary>
        public double Opacity
        {
            get
            {
                return this.opacity;
            }
            set
            {
                this.opacity = value;
            }
        }

        /// <summary>
        /// The symbol opacity.
        /// </summary>
        public double SymbolOpacity
        {
            get
            {
                return this.symbolOpacity;
            }
            set
            {
                this.symbolOpacity = value;
            }
        }
        #endregion

        /// <summary>
        /// Gets me the rule(s) styling this series.
        /// </summary>
        public Collection<ChartRule> Rules
        {
            get { return this.rules; }
        }

        /// <summary>
        /// Gets the series overlays
        /// </summary>
        public Collection<OverlayDefinition2> Overlays
        {
            get { return this.overlays; }
        }

        /// <summary>
        /// Gets the series pointers
        /// </summary>
        public Collection<GaugeNeedle> Pointers
        {
            get { return this.pointers; }
        }

        /// <summary>
        /// Gets the series custom labels
        /// </summary>
        public Collection<GaugeLabel> CustomLabels
        {
            get { return this.customLabels; }
        }

        /// <summary>
        /// Boolean to indicate unpivot enabled
        /// </summary>
        public bool UnpivotData
        {
            get { return this.unpivotData; }
            set { this.unpivotData = value; }
        }

        /// <summary>
        /// Sets the default values for the series config.
        /// </summary>
        /// <returns>The series config with default values set.</returns>
        public SeriesConfig SetDefault()
        {
            // The series and symbol font sizes are reset before the nested tooltip and text
            // objects. None of these steps depends on another, so their order does not matter.
            Style.FontSize = ChartRegion.DefaultFontSize;
            SymbolStyle.FontSize = ChartRegion.DefaultFontSize;
            // Both nested SetDefault calls run on the current Tooltip and Text instances. If a
            // setter has stored null in either one, this throws.
            Tooltip.SetDefault();
            Text.SetDefault();

            return this;
        }
    }

    /// <summary>
    /// Defines the chart series label properties.
    /// </summary>
    internal class LabelOptions3
    {
        LinePosition linePosition;
        Style connectingLine = new Style();
        double offset;
        OverlappingLabels overlappingLabels;
        /// <summary>
        /// The template starts as an empty string rather than null, so readers can use its string
        /// members without a null check.
        /// </summary>
        string template = System.String.Empty;
        Style style = new Style();
        TextPosition textPosition;

        /// <summary>
        /// Gets or sets the series connecting line style.
        /// </summary>
        public Style ConnectingLine
        {
            get
            {
                return this.connectingLine;
            }
            set
            {
                this.connectingLine = value;
            }
        }

        /// <summary>
        /// Gets or sets the line position of the series label.
        /// </summary>
        public LinePosition LinePosition
        {
            get
            {
                return this.linePosition;
            }
            set
            {
                this.linePosition = value;
            }
        }

        /// <summary>
        /// Gets or sets the offset.
        /// </summary>
        [DefaultValue(0d)]
        public double Offset
        {
            get
            {
                return this.offset;
            }
            set
            {
                this.offset = value;
            }
        }

        /// <summary>
        /// Gets or sets the overlapping label type.
        /// </summary>
        public OverlappingLabels OverlappingLabels
        {
            get
            {
                return this.overlappingLabels;
            }
            set
            {
                this.overlappingLabels = value;
            }
        }

        /// <summary>
        /// Gets or sets the text position of the series label.
        /// </summary>
        public TextPosition TextPosition
        {
            get
            {
                return this.textPosition;
            }
            set
            {
                this.textPosition = value;
            }
        }


        /// <summary>
        /// Gets or sets the text display template.
        /// </summary>
        public string Template
        {
            get
            {
                return this.template;
            }
            set
            {
                this.template = value;
            }
        }


        /// <summary>
        /// Gets or sets the text style.
        /// </summary>
        public Style Style
        {
            get
            {
                return this.style;
            }
            set
            {
                this.style = value;
            }
        }

        /// <summary>
        /// Sets the default values for the series text.
        /// </summary>
        /// <returns>The series text with default values set.</returns>
        public LabelOptions3 SetDefault()
        {
            // Font size is set on the connecting line style as well, so both label styles start
            // from the chart default.
            Style.FontSize = ChartRegion.DefaultFontSize;
            ConnectingLine.FontSize = ChartRegion.DefaultFontSize;

            return this;
        }
    }

    /// <summary>
    /// Defines the chart series tooltip properties.
    /// </summary>
    internal class TooltipOptions
    {
        /// <summary>
        /// The template starts as an empty string rather than null, and SetDefault leaves it
        /// unchanged.
        /// </summary>
        string template = System.String.Empty;

        /// <summary>
        /// Gets or sets the text display template for the tooltip.
        /// </summary>
        public string Template
        {
            get
            {
                return this.template;
            }
            set
            {
                this.template = value;
            }
        }

        /// <summary>
        /// Sets the default values for the series tooltip.
        /// </summary>
        /// <returns>The series tooltip with default values set.</returns>
        public TooltipOptions SetDefault()
        {
            // Nothing is reset here, and the template keeps its current value. The method exists
            // so that SeriesConfig.SetDefault can treat the tooltip like the other nested
            // settings.
            return this;
        }
    }

    /// <summary>
    /// Defines the chart series rule properties.
    /// </summary>
    internal class ChartRule
    {
        string name = "";
        /// <summary>
        /// ExpressionInfo is built from an empty string here through an implicit conversion.
        /// RuleProperty2 uses ExpressionInfo.EmptyString for the same purpose.
        /// </summary>
        ExpressionInfo condition = String.Empty;
        /// <summary>
        /// RuleProperties is a public field rather than a property. It can be replaced, including
        /// with null, unlike the readonly collections in SeriesConfig.
        /// </summary>
        public Collection<RuleProperty2> RuleProperties = new Collection<RuleProperty2>();
        /// <summary>
        /// Gets or sets the name of the rule.
        /// </summary>
        public string Name
        {
            get
            {
                return this.name;
            }
            set
            {
                this.name = value;
            }
        }

        /// <summary>
        /// Gets or sets the condition of the rule.
        /// </summary>
        public ExpressionInfo Condition
        {
            get
            {
                return this.condition;
            }
            set
            {
                this.condition = value;
            }
        }
    }

    /// <summary>
    /// Defines the chart series rule property.
    /// </summary>
    internal class RuleProperty2
    {
        TargetProperty targetProperty;
        /// <summary>
        /// The value starts as ExpressionInfo.EmptyString rather than null, so a rule property with
        /// no value still holds an expression.
        /// </summary>
        ExpressionInfo value = ExpressionInfo.EmptyString;

        /// <summary>
        /// Gets or sets the target property of the rule.
        /// </summary>
        public TargetProperty TargetProperty
        {
            get
            {
                return this.targetProperty;
            }
            set
            {
                this.targetProperty = value;
            }
        }

        /// <summary>
        /// Gets or sets the value of the target property.
        /// </summary>
        public ExpressionInfo Value
        {
            get
            {
                return this.value;
            }
            set
            {
                this.value = value;
            }
        }
    }
}
