/*
 * Declares the option contracts that chart and legend code pass around, along with a set of view,
 * definition and provider interfaces. Most option interfaces extend IChartOption, directly or
 * through another option interface, so each one must implement option(). The options nest into a
 * tree. PlotConfig3 holds EncodingOptions, a PlotConfig2 config and IPlotPoints. PlotConfig2 holds
 * styles, labels, tooltips, palette, bar and zoom settings. PlotAreaConfig holds axes, legends and
 * padding. Single-method getter interfaces let series definitions and views hand option objects to
 * one another. The file ends with two classes that add only a type-name constant.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Combines IChartData's style, label and field members with an intercept and a forecast.
    /// Listing IStyled and IChartOption again adds no members, because IChartData already inherits
    /// both.
    /// </summary>
    internal interface ILineSeriesSource : IChartData, IStyled, IChartOption
    {
        /// <summary>
        /// Because this is nullable, an implementer can leave the intercept unset. A plain double
        /// could not tell an unset value apart from 0.
        /// </summary>
        System.Nullable<double> intercept { get; set; }
        ForecastOption forecast { get; set; }
    }

    /// <summary>
    /// Both range bounds are strings, not numbers, so the type accepts any text. Nothing here makes
    /// start come before End.
    /// </summary>
    internal interface IAxisRangeAnnotation : IAnnotation2, IStyled, IChartOption
    {
        string start { get; set; }
        string End { get; set; }
    }

    /// <summary>
    /// Declares the same forecast member as ILineSeriesSource and IBarChartData, but has no
    /// intercept.
    /// </summary>
    internal interface IAreaSeriesSource : IChartData, IStyled, IChartOption
    {
        ForecastOption forecast { get; set; }
    }

    /// <summary>
    /// Each side is a non-nullable double, so one side cannot be marked unset. PaddingOption's
    /// sides are interface references and can be null. Member casing is mixed (Left, Top, right,
    /// bottom), and implementers must match it exactly.
    /// </summary>
    internal interface MarginOption : IChartOption
    {
        double Left { get; set; }
        double Top { get; set; }
        double right { get; set; }
        double bottom { get; set; }
    }

    /// <summary>
    /// type is a nullable enum, so a legend item can carry a plotName and leave type unset.
    /// </summary>
    internal interface LegendItem6 : IChartOption
    {
        string plotName { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.LegendType> type { get; set; }
    }

    /// <summary>
    /// Adds only a nullable period to the IChartData members. IScatterChartData and
    /// IPieSeriesSource declare the same single member but are separate types, so they cannot be
    /// used in place of one another.
    /// </summary>
    internal interface IScatterSeriesSource : IChartData, IStyled, IChartOption
    {
        System.Nullable<double> period { get; set; }
    }

    /// <summary>
    /// Here offset is a string, while DataLabelModel declares offset as a double. position also
    /// differs: AnnotationPosition here, nullable TextPosition there. A class implementing both
    /// interfaces would need an explicit implementation for at least one member of each pair.
    /// </summary>
    internal interface AnnotationOption : ILabelTemplate, IChartOption
    {
        GrapeCity.DataVisualization.Options.AnnotationPosition position { get; set; }
        GrapeCity.DataVisualization.Options.Placement placement { get; set; }
        String offset { get; set; }
        System.Nullable<double> angle { get; set; }
        System.Nullable<double> relativeAngle { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.DataLabelShapeType> shape { get; set; }
        StyleOption connectingLineStyle { get; set; }
    }

    internal interface IPlotRowOption : IChartOption
    {
        System.Nullable<int> row { get; set; }
    }

    /// <summary>
    /// Inherits the string start and End from IAxisRangeAnnotation and adds width and endOffset as
    /// plain doubles. The bounds stay text while both sizes must always hold a number.
    /// </summary>
    internal interface ICartesianPlotDefinition : IAxisRangeAnnotation, IAnnotation2, IStyled, IChartOption
    {
        double width { get; set; }
        double endOffset { get; set; }
    }
    /// <summary>
    /// Holds only a ChartValue. No separate name member is declared.
    /// </summary>
    internal interface INameValueOption : IChartOption
    {
        ChartValue value { get; set; }
    }

    /// <summary>
    /// Base contract for the option tree. Every interface that lists it, even indirectly, must
    /// supply option().
    /// </summary>
    internal interface IChartOption
    {
        /// <summary>
        /// The result is a nullable JsonElement, so an implementer may return null. Callers must
        /// check HasValue before reading Value, because reading Value on an empty result throws
        /// InvalidOperationException.
        /// </summary>
        System.Nullable<JsonElement> option();
    }

    /// <summary>
    /// display here is a plain bool, unlike IStyled.display, which is a nullable OverlayDisplay.
    /// IReferenceLine.label holds one of these.
    /// </summary>
    internal interface ILabelItem : IChartOption
    {
        string text { get; set; }
        bool display { get; set; }
        GrapeCity.DataVisualization.Options.OverlayLabelPosition position { get; set; }
        TextStyleOption textStyle { get; set; }
        StyleOption style { get; set; }
    }

    /// <summary>
    /// Extended by IChartData, IAxisItem, IReferenceLine, ChartDataSource and the annotation
    /// contracts. PlotConfig2.overlays accepts any implementer. type is a free string, and rules
    /// holds IRule entries whose condition and type are also strings, so nothing at the type level
    /// checks their contents.
    /// </summary>
    internal interface IStyled : IChartOption
    {
        string type { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.OverlayDisplay> display { get; set; }
        List<IRule> rules { get; set; }
        IAnimation loadAnimation { get; set; }
        IAnimation updateAnimation { get; set; }
        IAnimationScaled hoverAnimation { get; set; }
    }

    /// <summary>
    /// Each side is a ValueOption, whose Type is get-only. The implementing object fixes the kind
    /// of each side, and callers can change only its value.
    /// </summary>
    internal interface PaddingOption : IChartOption
    {
        ValueOption left { get; set; }
        ValueOption top { get; set; }
        ValueOption right { get; set; }
        ValueOption bottom { get; set; }
    }

    /// <summary>
    /// PlotConfig2, ISankeyDataPoint and SankeyNodeOption each hold a list of these entries.
    /// </summary>
    internal interface PaletteColor : IChartOption
    {
        GrapeCity.DataVisualization.Options.PaletteItemType type { get; set; }
        IColorOption color { get; set; }
        ChartValue data { get; set; }
    }

    /// <summary>
    /// Extends IAxis2, so a parallel axis can sit in any List&lt;IAxis2&gt;, such as
    /// PlotAreaConfig.axes or IPlotPointsConfig.axes.
    /// </summary>
    internal interface ParallelAxisOption : IAxis2, IChartOption
    {
        System.Nullable<double> xDirectionViewSize { get; set; }
        GrapeCity.DataVisualization.Options.TitlePosition titlePosition { get; set; }
        System.Nullable<double> titleGap { get; set; }
    }

    internal interface IParallelConfig : IChartOption
    {
        ParallelAxisOption axis { get; set; }
    }

    /// <summary>
    /// ParallelPlotAreaOption and ParallelPlotConfigOption each add one parallel member to a base
    /// config, PlotAreaConfig and PlotConfig2 respectively. Either can therefore be used wherever
    /// its base type is expected.
    /// </summary>
    internal interface ParallelPlotAreaOption : PlotAreaConfig, IChartOption
    {
        IParallelConfig parallel { get; set; }
    }

    internal interface ParallelPlotConfigOption : PlotConfig2, IChartOption
    {
        IParallelOption parallel { get; set; }
    }

    /// <summary>
    /// Not related to ICartesianPlotDefinition beyond the shared IAnnotation2 and IStyled bases. It
    /// has no start or End. Instead it holds a list of path strings, non-nullable width and height,
    /// a nullable angle, fill type, line cap, line join and a separate join string.
    /// </summary>
    internal interface CartesianPlotDefinition : IAnnotation2, IStyled, IChartOption
    {
        List<string> path { get; set; }
        double width { get; set; }
        double height { get; set; }
        System.Nullable<double> angle { get; set; }
        GrapeCity.DataVisualization.Options.PathFillType fillType { get; set; }
        GrapeCity.DataVisualization.Options.LineCap lineCap { get; set; }
        GrapeCity.DataVisualization.Options.LineJoin lineJoin { get; set; }
        string join { get; set; }
    }

    internal interface ContentOption : IChartOption
    {
        StyleOption style { get; set; }
        string content { get; set; }
    }

    /// <summary>
    /// color is itself an IColorOption, so a pattern can wrap another pattern or a gradient to any
    /// depth. Each ContentOption in pattern pairs a StyleOption with a content string.
    /// </summary>
    internal interface PatternColorOption : IColorOption, IChartOption
    {
        IColorOption color { get; set; }
        List<ContentOption> pattern { get; set; }
    }

    internal interface ISymbolLegendTypeOption : IChartOption
    {

        string symbolShape { get; set; }
        /// <summary>
        /// symbolSize is a list, so its type does not fix how many ValueOption entries it holds.
        /// </summary>
        List<ValueOption> symbolSize { get; set; }
        bool symbolRepeat { get; set; }
        System.Nullable<double> symbolMargin { get; set; }
        System.Nullable<double> symbolRotate { get; set; }
    }

    internal interface IRangeLegendTypeOption : IChartOption
    {
        /// <summary>
        /// Pairs a list of IGradientRange with one IColorOption held separately in outOfRangeColor.
        /// </summary>
        List<IGradientRange> ranges { get; set; }
        IColorOption outOfRangeColor { get; set; }
    }

    internal interface IMultiCoordinateOption : IChartOption
    {
        List<ILayoutPlots> coordinateSystems { get; set; }
    }

    /// <summary>
    /// The width and height lists are independent. Nothing in the types links their lengths to each
    /// other or to PlotAreaConfig's row and column.
    /// </summary>
    internal interface IPlotAreaLayout : IChartOption
    {
        List<ValueOption> columnWidths { get; set; }
        List<ValueOption> rowHeights { get; set; }
    }

    /// <summary>
    /// row and column are nullable ints, so placement can be left unset. A single legend and a list
    /// of legends are held side by side, and the interface does not relate the two.
    /// </summary>
    internal interface PlotAreaConfig : IChartOption
    {
        System.Nullable<int> row { get; set; }
        System.Nullable<int> column { get; set; }
        List<IAxis2> axes { get; set; }
        ILegend2 legend { get; set; }
        List<ILegendOptions> legends { get; set; }
        StyleOption plotAreaStyle { get; set; }
        StyleOption innerPlotAreaStyle { get; set; }
        PaddingOption padding { get; set; }
        StyleOption style { get; set; }
        TextStyleOption textStyle { get; set; }
        List<IPlugin> plugins { get; set; }
        MarginOption plotsMargin { get; set; }
        ISizedElement innerMinSize { get; set; }
    }

    /// <summary>
    /// Every numeric sizing member is nullable, so each can be set independently. groups and
    /// waterfall are interface references and may be null.
    /// </summary>
    internal interface IBarOption : IChartOption
    {
        System.Nullable<double> bottomWidth { get; set; }
        System.Nullable<double> topWidth { get; set; }
        System.Nullable<double> neckHeight { get; set; }
        System.Nullable<double> width { get; set; }
        System.Nullable<double> overlap { get; set; }
        List<IClusterBar> groups { get; set; }
        IWaterfallOption waterfall { get; set; }
    }

    /// <summary>
    /// sweep and startAngle are plain doubles and always hold a number, while innerRadius and space
    /// are nullable. rules and the three animation members match IStyled by name and type, but
    /// PlotConfig2 does not extend IStyled. A config therefore cannot be passed where an IStyled is
    /// expected.
    /// </summary>
    internal interface PlotConfig2 : IChartOption
    {
        GrapeCity.DataVisualization.Options.AxisMode axisMode { get; set; }
        System.Nullable<bool> symbols { get; set; }
        bool swapAxes { get; set; }
        GrapeCity.DataVisualization.Options.ClippingMode clippingMode { get; set; }
        GrapeCity.DataVisualization.Options.ShowNulls showNulls { get; set; }
        /// <summary>
        /// NaN handling uses the same ShowNulls enum type as null handling, so both take the same
        /// set of values.
        /// </summary>
        GrapeCity.DataVisualization.Options.ShowNulls showNaNs { get; set; }
        GrapeCity.DataVisualization.Options.LineAspect lineAspect { get; set; }
        List<ValueOption> offset { get; set; }
        System.Nullable<double> innerRadius { get; set; }
        double sweep { get; set; }
        double startAngle { get; set; }
        List<IRule> rules { get; set; }
        IMarkerStyle style { get; set; }
        IMarkerStyle altStyle { get; set; }
        TextStyleOption textStyle { get; set; }
        IMarkerStyle hoverStyle { get; set; }
        List<DataLabelModel> text { get; set; }
        List<TooltipOption> tooltip { get; set; }
        List<ITracker> trackers { get; set; }
        IAnimation loadAnimation { get; set; }
        IAnimation updateAnimation { get; set; }
        IAnimationScaled hoverAnimation { get; set; }
        /// <summary>
        /// Accepts any IStyled implementer, such as an IReferenceLine, IAxisItem or annotation
        /// contract, so the list can mix kinds.
        /// </summary>
        List<IStyled> overlays { get; set; }
        ITextConfigOption textConfig { get; set; }
        SelectionStyleOption selectedStyle { get; set; }
        SelectionStyleOption unselectedStyle { get; set; }
        TextStyleOption selectedTextStyle { get; set; }
        TextStyleOption unselectedTextStyle { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.HAlign> hAlign { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.VAlign> vAlign { get; set; }
        List<PaletteColor> palette { get; set; }
        List<AcjOptions> shapes { get; set; }
        List<SeriesStyleOption> seriesStyles { get; set; }
        IBarOption bar { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.GradientFillDirection> gradientFillDirection { get; set; }
        List<IPlugin> plugins { get; set; }
        /// <summary>
        /// Typed as IChartItem, whose members are a zoom-mode string, two nullable mouse flags and
        /// ZoomButtonOptions.
        /// </summary>
        IChartItem zoom { get; set; }
        System.Nullable<double> space { get; set; }
    }

    /// <summary>
    /// Extended by TextOption. offset is a plain double here, and position is a nullable
    /// TextPosition.
    /// </summary>
    internal interface DataLabelModel : ILabelTemplate, IChartOption
    {
        System.Nullable<GrapeCity.DataVisualization.Options.TextPosition> position { get; set; }
        GrapeCity.DataVisualization.Options.Placement placement { get; set; }
        double offset { get; set; }
        GrapeCity.DataVisualization.Options.LinePosition linePosition { get; set; }
        System.Nullable<double> maxWidth { get; set; }
        System.Nullable<double> angle { get; set; }
        StyleOption connectingLineStyle { get; set; }
    }

    /// <summary>
    /// scope and template are free strings, so the type does not check them.
    /// </summary>
    internal interface TooltipOption : IChartOption
    {
        string scope { get; set; }
        string template { get; set; }
        StyleOption style { get; set; }
        TextStyleOption textStyle { get; set; }
    }

    /// <summary>
    /// values is a List&lt;ChartAxis2&gt;. MeasureEncoding and IStockField both extend ChartAxis2,
    /// so either can appear in it. text, tooltip and extend share the IAliasAggregate element type.
    /// </summary>
    internal interface EncodingOptions : IChartOption
    {
        List<ChartAxis2> values { get; set; }
        IDistinctTransform category { get; set; }
        List<IGroupSort> details { get; set; }
        IRangeGroup color { get; set; }
        ICategoryAggregate size { get; set; }
        IAggregateOptions shape { get; set; }
        IAggregateSort backgroundColor { get; set; }
        LightnessEncoding lightness { get; set; }
        List<IAliasAggregate> text { get; set; }
        List<IAliasAggregate> tooltip { get; set; }
        List<IAliasAggregate> extend { get; set; }
        ITypedField layout { get; set; }
        IFilterCondition filter { get; set; }
    }

    /// <summary>
    /// config accepts any PlotConfig2 subtype, such as RankflowOption, ISankeyElement or
    /// ParallelPlotConfigOption. points leads to IPlotPoints, whose plots are again PlotConfig3, so
    /// plot definitions can nest to any depth.
    /// </summary>
    internal interface PlotConfig3 : IChartOption
    {
        string name { get; set; }
        string type { get; set; }
        EncodingOptions encodings { get; set; }
        PlotConfig2 config { get; set; }
        /// <summary>
        /// data is a string, not a collection, so this member carries no data values.
        /// </summary>
        string data { get; set; }
        IPlotPoints points { get; set; }
    }

    internal interface IPlotPointsConfig : IChartOption
    {
        List<IAxis2> axes { get; set; }
    }

    internal interface IPlotPoints : IChartOption
    {
        /// <summary>
        /// Together with PlotConfig3.points, this forms a recursive structure. Code that walks it
        /// has to handle nesting to any depth.
        /// </summary>
        List<PlotConfig3> plots { get; set; }
        IPlotPointsConfig config { get; set; }
    }

    /// <summary>
    /// space is a plain double here, but a nullable double in PlotConfig2.
    /// </summary>
    internal interface DonutOptions : IChartOption
    {
        double space { get; set; }
    }

    internal interface IBarChartData : IChartData, IStyled, IChartOption
    {
        /// <summary>
        /// order is a plain double and always holds a number, unlike the nullable intercept.
        /// </summary>
        double order { get; set; }
        System.Nullable<double> intercept { get; set; }
        ForecastOption forecast { get; set; }
    }

    internal interface IForecastTrendline : IChartData, IStyled, IChartOption
    {
        ForecastOption forecast { get; set; }
    }

    /// <summary>
    /// Each border is a full StyleOption and so could itself be another QuadrangleStyleOption. The
    /// base stroke and fill members stay alongside the four borders.
    /// </summary>
    internal interface QuadrangleStyleOption : StyleOption, IChartOption
    {
        StyleOption leftBorder { get; set; }
        StyleOption topBorder { get; set; }
        StyleOption rightBorder { get; set; }
        StyleOption bottomBorder { get; set; }
    }

    /// <summary>
    /// AggregateItem, FilterItem, DataGroupDefinition, SliceSort and DataFieldOptionBase have only
    /// getters. They do not extend IChartOption, so they have no option() and cannot fill slots
    /// typed as IChartOption.
    /// </summary>
    internal interface AggregateItem
    {
        IDataFieldDefinition dataFieldDefinition { get; }
        GrapeCity.DataVisualization.Options.Aggregate aggregate { get; }
        string aggregateField { get; }
    }
    internal interface FilterItem
    {
        List<IDataFieldDefinition> dataFieldDefinitions { get; }
        IFilterDefinition filterDefinition { get; }
    }

    internal interface DataGroupDefinition
    {
        ISortFilterDefinition groupingDefinition { get; }
        string groupingField { get; }
    }
    internal interface SliceSort
    {
        ISortOrder sortDefinition { get; }
        IDataFieldDefinition dataFieldDefinition { get; }
    }
    internal interface DataFieldOptionBase
    {
        IDataFieldDefinition dataFieldDefinition { get; }
    }

    /// <summary>
    /// Has the same single member as IRadiusOption2, but the two are distinct types and not
    /// interchangeable.
    /// </summary>
    internal interface IRadiusOption : IChartOption
    {
        System.Nullable<double> radius { get; set; }
    }

    /// <summary>
    /// extentKeyword is non-nullable, while position and colorStops are lists whose lengths the
    /// type does not fix.
    /// </summary>
    internal interface RadialGradientOption : IColorOption, IChartOption
    {
        GrapeCity.DataVisualization.Options.GradientExtentKeyword extentKeyword { get; set; }
        List<IGradientPosition> position { get; set; }
        List<IGradientStop2> colorStops { get; set; }
    }



    /// <summary>
    /// Both bounds are strings, and nothing here orders lower before upper. MeasureEncoding uses
    /// this type for both field and label.
    /// </summary>
    internal interface IRangeBounds : IChartOption
    {
        String lower { get; set; }
        String upper { get; set; }
    }

    /// <summary>
    /// Shares the aggregate, excludeNulls and filter members with IStockField. The field type
    /// differs: IRangeBounds here, IHighLowValues there.
    /// </summary>
    internal interface MeasureEncoding : ChartAxis2, IChartOption
    {
        IRangeBounds field { get; set; }
        IRangeBounds label { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }
        bool excludeNulls { get; set; }
        IFilterCondition filter { get; set; }
    }

    /// <summary>
    /// Every spacing and size member is nullable, so each can be left unset on its own.
    /// </summary>
    internal interface IRankflowOption : IChartOption
    {
        System.Nullable<double> width { get; set; }
        System.Nullable<double> height { get; set; }
        System.Nullable<double> rowSpace { get; set; }
        System.Nullable<double> columnSpace { get; set; }
        System.Nullable<double> separationSpace { get; set; }
    }

    internal interface RankflowOption : PlotConfig2, IChartOption
    {
        IRankflowOption rankflow { get; set; }
    }

    /// <summary>
    /// Inherits the double offset and nullable TextPosition from DataLabelModel. width and height
    /// are added as nullable doubles.
    /// </summary>
    internal interface TextOption : DataLabelModel, ILabelTemplate, IChartOption
    {
        System.Nullable<double> width { get; set; }
        System.Nullable<double> height { get; set; }
        bool showNullRankflowLabel { get; set; }
    }

    internal interface ISizedItem : IAnnotation2, IStyled, IChartOption
    {
        double width { get; set; }
        double height { get; set; }
        System.Nullable<double> angle { get; set; }
    }

    /// <summary>
    /// start and end are nullable doubles here, while IAxisRangeAnnotation declares its bounds as
    /// strings.
    /// </summary>
    internal interface IAxisItem : IStyled, IChartOption
    {
        GrapeCity.DataVisualization.Options.AxisType axis { get; set; }
        StyleOption style { get; set; }
        System.Nullable<double> start { get; set; }
        System.Nullable<double> end { get; set; }
    }

    /// <summary>
    /// Percentile is a plain double, so the type puts no range limit on it.
    /// </summary>
    internal interface IArgumentsOption : IChartOption
    {
        double Percentile { get; set; }
        GrapeCity.DataVisualization.Options.PercentileType percentileType { get; set; }
    }

    internal interface IReferenceLine : IStyled, IChartOption
    {
        GrapeCity.DataVisualization.Options.AxisType axis { get; set; }
        StyleOption style { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.ReferenceLineAggregate> aggregate { get; set; }
        /// <summary>
        /// Typed as object, so any value, boxed number or string alike, can be stored. Readers must
        /// type-test before they use it.
        /// </summary>
        object value { get; set; }
        ILabelItem label { get; set; }
        String legendText { get; set; }
        GrapeCity.DataVisualization.Options.DetailLevel detailLevel { get; set; }
        List<String> field { get; set; }
        List<ChartValue> detailKey { get; set; }
        IArgumentsOption arguments { get; set; }
    }

    /// <summary>
    /// Extends StyleOption with two nullable lengths. DataLabelOptions uses this type, while
    /// DataLabelModel and AnnotationOption use a plain StyleOption.
    /// </summary>
    internal interface IConnectingLineStyle : StyleOption, IChartOption
    {
        System.Nullable<double> length { get; set; }
        System.Nullable<double> length2 { get; set; }
    }

    internal interface DataLabelOptions : ILabelTemplate, IChartOption
    {
        IConnectingLineStyle connectingLineStyle { get; set; }
        bool hideOverlap { get; set; }
        IShapeLabel shape { get; set; }
        double distanceToConnectingLine { get; set; }
    }

    /// <summary>
    /// labelCenter and shapeScale are List&lt;double&gt;, so the type does not fix their element
    /// counts.
    /// </summary>
    internal interface IShapeLabel : IChartOption
    {
        String content { get; set; }
        List<double> labelCenter { get; set; }
        List<double> shapeScale { get; set; }
    }

    internal interface IRuleAction : IChartOption
    {
        String targetElement { get; set; }
        List<RuleProperty> properties { get; set; }
    }

    internal interface RuleProperty : IChartOption
    {
        string name { get; set; }
        object value { get; set; }
    }

    /// <summary>
    /// Each rule has string condition and type members and a list of actions. Each action names its
    /// target by string and carries RuleProperty name and value pairs, with the value typed as
    /// object.
    /// </summary>
    internal interface IRule : IChartOption
    {
        String condition { get; set; }
        String type { get; set; }
        List<IRuleAction> actions { get; set; }
    }

    /// <summary>
    /// Flow styles here are IMarkerStyle and SelectionStyleOption, while SankeyNodeOption uses
    /// plain StyleOption for its node styles.
    /// </summary>
    internal interface ISankeyDataPoint : IChartOption
    {
        IMarkerStyle style { get; set; }
        List<PaletteColor> palette { get; set; }
        GrapeCity.DataVisualization.Options.SankeyColorMode colorMode { get; set; }
        IMarkerStyle hoverStyle { get; set; }
        SelectionStyleOption selectedStyle { get; set; }
        SelectionStyleOption unselectedStyle { get; set; }
    }

    internal interface SankeyNodeOption : IChartOption
    {
        StyleOption style { get; set; }
        List<PaletteColor> palette { get; set; }
        StyleOption hoverStyle { get; set; }
        StyleOption selectedStyle { get; set; }
        StyleOption unselectedStyle { get; set; }
        System.Nullable<double> nodeGap { get; set; }
        System.Nullable<double> padAngle { get; set; }
        System.Nullable<double> width { get; set; }
        IBorderRadius borderRadius { get; set; }
    }

    /// <summary>
    /// Extends PlotConfig2, so it also carries the general style, palette and label members beside
    /// node and flow.
    /// </summary>
    internal interface ISankeyElement : PlotConfig2, IChartOption
    {
        SankeyNodeOption node { get; set; }
        ISankeyDataPoint flow { get; set; }
    }

    /// <summary>
    /// Combines IMarkerStyle and StyleOption and adds one bool, adorners.
    /// </summary>
    internal interface SelectionStyleOption : IMarkerStyle, StyleOption, IChartOption
    {
        bool adorners { get; set; }
    }

    /// <summary>
    /// symbols is nullable here but also nullable on PlotConfig2. The interface does not define
    /// which one wins.
    /// </summary>
    internal interface SeriesStyleOption : IMarkerStyle, StyleOption, IChartOption
    {
        String valueField { get; set; }
        ChartValue key { get; set; }
        System.Nullable<bool> symbols { get; set; }
    }

    /// <summary>
    /// Declares exactly the members of ICategoryAggregate, but the two types are distinct and
    /// cannot be used in place of one another.
    /// </summary>
    internal interface IAggregateOptions : IFieldRef, IChartOption
    {
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }
        SortOption sort { get; set; }
    }

    internal interface IPieSeriesSource : IChartData, IStyled, IChartOption
    {
        System.Nullable<double> period { get; set; }
    }

    internal interface ICategoryAggregate : IFieldRef, IChartOption
    {
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }
        SortOption sort { get; set; }
    }

    /// <summary>
    /// Sizes here are ValueOption references, while ISizeOption uses nullable doubles. The two size
    /// shapes are not interchangeable.
    /// </summary>
    internal interface ISizedElement : IChartOption
    {
        ValueOption width { get; set; }
        ValueOption height { get; set; }
    }

    internal interface ISizeOption : IChartOption
    {
        System.Nullable<double> width { get; set; }
        System.Nullable<double> height { get; set; }
    }

    /// <summary>
    /// symbolSize uses ISizeOption with nullable doubles, so either dimension can be left unset.
    /// </summary>
    internal interface ILegendOption : IChartOption
    {
        bool showLegendWithoutOverlappingChart { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.SjsLegendPosition> excelPosition { get; set; }
        ISizeOption symbolSize { get; set; }
    }

    internal interface IHeaderOption : IChartOption
    {
        bool showHeader { get; set; }
    }

    /// <summary>
    /// order is a non-nullable enum and always set, while aggregate is nullable.
    /// </summary>
    internal interface SortOption : IFieldRef, IChartOption
    {
        GrapeCity.DataVisualization.Options.OrderType order { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }
    }

    /// <summary>
    /// All five members are strings with mixed casing (High, Low, Open, close, X). Implementers
    /// must match each name exactly.
    /// </summary>
    internal interface IHighLowValues : IChartOption
    {
        String High { get; set; }
        String Low { get; set; }
        String Open { get; set; }
        String close { get; set; }
        String X { get; set; }
    }

    internal interface IStockField : ChartAxis2, IChartOption
    {
        IHighLowValues field { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }
        bool excludeNulls { get; set; }
        IFilterCondition filter { get; set; }
    }

    /// <summary>
    /// Both opacities and the stroke width are nullable and independent. stroke and Fill take any
    /// IColorOption, including PatternColorOption, LinearGradientOption and RadialGradientOption.
    /// Casing differs between stroke and Fill.
    /// </summary>
    internal interface StyleOption : IChartOption
    {
        System.Nullable<double> fillOpacity { get; set; }
        System.Nullable<double> strokeOpacity { get; set; }
        IColorOption stroke { get; set; }
        System.Nullable<double> strokeWidth { get; set; }
        String strokeDasharray { get; set; }
        IColorOption Fill { get; set; }
    }

    internal interface IRadiusOption2 : IChartOption
    {
        System.Nullable<double> radius { get; set; }
    }

    /// <summary>
    /// ChartValue Data, DataShape shape and SymbolItemType SymbolType are all settable.
    /// PlotConfig2.shapes is a list of these.
    /// </summary>
    internal interface AcjOptions : IChartOption
    {
        ChartValue Data { get; set; }
        DataShape shape { get; set; }
        GrapeCity.DataVisualization.Options.SymbolItemType SymbolType { get; set; }
    }

    internal interface DataShape : IChartOption
    {
        String Name { get; set; }
        String content { get; set; }
    }

    /// <summary>
    /// Each flag is a nullable bool, so it has three states: true, false and unset.
    /// </summary>
    internal interface TextDecorationOptions : IChartOption
    {
        System.Nullable<bool> overline { get; set; }
        System.Nullable<bool> lineThrough { get; set; }
        System.Nullable<bool> underline { get; set; }
    }

    /// <summary>
    /// hAlign and vAlign are non-nullable here, while groupAlign is nullable. The width, angle,
    /// text and textStyle members come through IGroupAnnotationOptions.
    /// </summary>
    internal interface IAnnotationOptions : IGroupAnnotationOptions, IAnnotation2, IStyled, IChartOption
    {
        GrapeCity.DataVisualization.Options.AnnotationAlign hAlign { get; set; }
        GrapeCity.DataVisualization.Options.AnnotationAlign vAlign { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.AnnotationAlign> groupAlign { get; set; }
        IShapeOption symbol { get; set; }
        string groupName { get; set; }
    }

    internal interface IGroupAnnotationOptions : IAnnotation2, IStyled, IChartOption
    {
        System.Nullable<double> width { get; set; }
        System.Nullable<double> angle { get; set; }
        TextStyleOption textStyle { get; set; }
        String text { get; set; }
    }

    /// <summary>
    /// The four spacing members are plain doubles and always hold a number. format is a free
    /// string.
    /// </summary>
    internal interface ITextConfigOption : IChartOption
    {
        string format { get; set; }
        TextStyleOption categoryStyle { get; set; }
        double symbolSpace { get; set; }
        double seriesSpace { get; set; }
        double categorySpace { get; set; }
        double dimensionSpace { get; set; }
    }

    internal interface IShapeOption : IChartOption
    {
        String shape { get; set; }
        StyleOption style { get; set; }
        System.Nullable<double> width { get; set; }
        System.Nullable<double> height { get; set; }
    }

    /// <summary>
    /// fontSize, fontFamily and fontWeight are strings, so the type imposes no unit or range.
    /// opacity is the only numeric member.
    /// </summary>
    internal interface TextStyleOption : IChartOption
    {
        String color { get; set; }
        System.Nullable<double> opacity { get; set; }
        String fontSize { get; set; }
        String fontFamily { get; set; }
        String fontWeight { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Chart.FontStyle> fontStyle { get; set; }
        TextDecorationOptions textDecoration { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.TextOverflow> overflow { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Chart.TextWritingMode> writingMode { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.HAlign> alignment { get; set; }
    }

    /// <summary>
    /// type is get-only, so the implementing object fixes the tracker kind and callers can change
    /// only style.
    /// </summary>
    internal interface ITracker : IChartOption
    {
        GrapeCity.DataVisualization.Options.TrackerType type { get; }
        StyleOption style { get; set; }
    }

    /// <summary>
    /// Type is get-only, so the transform kind is fixed by the implementer. SeriesOptions extends
    /// this interface.
    /// </summary>
    internal interface ITransform : IChartOption
    {
        GrapeCity.DataVisualization.Options.TransformType Type { get; }
        List<string> names { get; set; }
    }

    /// <summary>
    /// Extends ITrendlineLabel, so it can be assigned to IChartData.text. left and top are
    /// nullable.
    /// </summary>
    internal interface IEquationText : ITrendlineLabel, IChartOption
    {
        string equationText { get; set; }
        StyleOption style { get; set; }
        System.Nullable<double> left { get; set; }
        System.Nullable<double> top { get; set; }
    }

    /// <summary>
    /// Both periods are plain doubles, so a forecast always carries two numbers.
    /// </summary>
    internal interface ForecastOption : IChartOption
    {
        double forwardPeriod { get; set; }
        double backwardPeriod { get; set; }
    }

    /// <summary>
    /// text is typed as ITrendlineLabel, not a string. label is the string member.
    /// </summary>
    internal interface IChartData : IStyled, IChartOption
    {
        StyleOption style { get; set; }
        string label { get; set; }
        List<string> field { get; set; }
        GrapeCity.DataVisualization.Options.DetailLevel detailLevel { get; set; }
        List<ChartValue> detailKey { get; set; }
        ITrendlineLabel text { get; set; }
    }

    internal interface ITrendlineLabel : IChartOption
    {
        bool equation { get; set; }
        bool rSquaredValue { get; set; }
        GrapeCity.DataVisualization.Options.AnnotationPosition position { get; set; }
        GrapeCity.DataVisualization.Options.LinePlacement placement { get; set; }
        TextStyleOption textStyle { get; set; }
    }

    internal interface IUnitLabel : IChartOption
    {
        string Text { get; set; }
        IPaddedTextStyle textStyle { get; set; }
        StyleOption style { get; set; }
        System.Nullable<double> labelAngle { get; set; }
    }

    internal interface FieldDescriptor : IChartOption
    {
        List<string> From { get; set; }
        string fieldAs { get; set; }
    }

    internal interface SeriesOptions : ITransform, IChartOption
    {
        FieldDescriptor category { get; set; }
        string valueFieldAs { get; set; }
        string outputAs { get; set; }
    }

    /// <summary>
    /// Type is get-only while value is settable, so a ValueOption can change its number but not its
    /// kind.
    /// </summary>
    internal interface ValueOption : IChartOption
    {
        GrapeCity.DataVisualization.Options.ValueOptionType Type { get; }
        double value { get; set; }
    }

    /// <summary>
    /// Unlike ValueOption, Type here is settable and nullable.
    /// </summary>
    internal interface IScale : IChartOption
    {
        System.Nullable<GrapeCity.DataVisualization.Options.ValueScaleType> Type { get; set; }
    }

    internal interface ChartDataSource : IStyled, IChartOption
    {
        StyleOption connectorLineStyle { get; set; }
    }

    internal interface IWaterfallOption : IChartOption
    {
        bool connectorLines { get; set; }
        StyleOption connectorLineStyle { get; set; }
    }

    internal interface IScatterChartData : IChartData, IStyled, IChartOption
    {
        System.Nullable<double> period { get; set; }
    }

    /// <summary>
    /// IAnnotatable, IAxisSource, IDataCollection, IAxisTarget, IAnnotationTarget and
    /// IAnnotationHost each expose a single getter and do not extend IChartOption. SeriesDefinition
    /// extends IAxisSource and IAxisTarget, so every series definition must supply both
    /// _getDvConfigOption and _getPlotAreaOption.
    /// </summary>
    internal interface IAnnotatable
    {
        IMarkerStyle _getDataPointStyleOption();
    }
    internal interface IAxisSource
    {
        IChartConfig _getDvConfigOption();
    }
    internal interface IDataCollection
    {
        IMarkerStyle _getHoverStyleOption();
    }
    /// <summary>
    /// The constraint guarantees that whatever _getOption returns also implements option().
    /// </summary>
    internal interface IDataSource<T> where T : IChartOption
    {
        T _getOption();
    }
    internal interface IAxisTarget
    {
        PlotAreaConfig _getPlotAreaOption();
    }
    internal interface IAnnotationTarget
    {
        SelectionStyleOption _getSelectedStyleOption();

    }

    /// <summary>
    /// All four getters return StyleOption. IAnnotationTarget and IAnnotationHost return
    /// SelectionStyleOption for their selected and unselected styles.
    /// </summary>
    internal interface ISymbolStyleOptionProvider
    {
        StyleOption _getSymbolStyleOption();
        StyleOption _getSelectedSymbolStyleOption();
        StyleOption _getUnselectedSymbolStyleOption();
        StyleOption _getHoverSymbolStyleOption();

    }
    internal interface IAnnotationHost
    {
        SelectionStyleOption _getUnselectedStyleOption();
    }


    /// <summary>
    /// The show flags, alignments and orientation are non-nullable. Only space is nullable, and
    /// margin reuses MarginOption's plain-double sides.
    /// </summary>
    internal interface ZoomButtonOptions : IChartOption
    {
        bool showButtons { get; set; }
        bool showZoomInButton { get; set; }
        bool showZoomOutButton { get; set; }
        bool showZoomResetButton { get; set; }
        GrapeCity.DataVisualization.Options.VAlign vAlign { get; set; }
        GrapeCity.DataVisualization.Options.HAlign hAlign { get; set; }
        MarginOption margin { get; set; }
        System.Nullable<double> space { get; set; }
        IBackgroundStyle style { get; set; }
        GrapeCity.DataVisualization.Chart.Orientation orientation { get; set; }
    }

    internal interface IChartItem : IChartOption
    {
        String zoomMode { get; set; }
        System.Nullable<bool> enableMouseWheel { get; set; }
        System.Nullable<bool> enableMouseDoubleClick { get; set; }
        ZoomButtonOptions zoomButtons { get; set; }
    }

    /// <summary>
    /// Combines four definition interfaces and adds a get-only nullable date mode.
    /// </summary>
    internal interface PlotContext : IMultiFieldDefinition, IFilteredDefinition, EncodingDefinition, IIdentifiedEncoding
    {
        System.Nullable<GrapeCity.DataVisualization.Options.DateMode> _dateMode { get; }
    }

    /// <summary>
    /// The property and the getter method return the same type, but the interface does not require
    /// them to agree. Value encodings come back as a List from the property and as an array from
    /// the method.
    /// </summary>
    internal interface IEncodingsDefinition : IEncodingCollection
    {
        PlotContext _cartesianCategoryEncodingDefinition { get; }
        List<IFilterableEncoding> _cartesianValueEncodingDefinitions { get; }
        PlotContext _getCartesianCategoryEncodingDefinition();
        IGroupedFieldDefinition _getMirrorDetailEncodingDefinition();
        IGroupedFieldDefinition _getClusterOrStackDetailEncodingDefinition();
        IFilterableEncoding[] _getValueEncodingDefinitions();
    }

    /// <summary>
    /// Settable counterparts of the category and value encodings exposed read-only by
    /// IEncodingsDefinition. A list of detail encodings is also held.
    /// </summary>
    internal interface ICartesianEncodingSet : IEncodingSet
    {
        PlotContext _categoryEncodingDefinition { get; set; }
        List<IFilterableEncoding> _valueEncodingDefinitions { get; set; }
        List<IGroupedFieldDefinition> _detailEncodingDefinitions { get; set; }
    }

    /// <summary>
    /// conformity returns a bool for one IPointView2, and rulePriority is a plain double. The
    /// interface does not define how priorities are ordered.
    /// </summary>
    internal interface LegendRule
    {
        String ruleType { get; }
        double rulePriority { get; }
        bool conformity(IPointView2 pointView);
    }
    /// <summary>
    /// Builds one LegendRule from a plot definition and a plot-type string.
    /// </summary>
    internal interface LegendRuleBuilder : IInterfaceQueryable
    {
        LegendRule buildRule(IPlotDefinition rule, string plotType);
    }

    internal interface ILineLegendSymbolStyleBuilder : ILegendSymbolStyleBuilder
    {
        IStyle2 _buildLegendSymbolLineStyle(ILegendSymbolView view, IRenderContext context);
    }
    internal interface ITextLegendSymbolStyleBuilder : ILegendSymbolStyleBuilder
    {
        IStyle2 _buildLegendSymbolTextStyle(ILegendSymbolView view, IRenderContext context);
    }

    /// <summary>
    /// Adds only _sameColor, which returns an IColor, on top of the legend-symbol, layout and
    /// rendering interfaces it lists.
    /// </summary>
    internal interface ISymbolView : ILegendSymbolView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILayoutable
    {
        IColor _sameColor();
    }
    /// <summary>
    /// GroupView and ItemView both expose _getCartesianGroupView with the same signature.
    /// </summary>
    internal interface GroupView : IView, IInterfaceQueryable
    {
        CartesianGroupView _getCartesianGroupView();
    }
    internal interface ItemView : IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter
    {
        CartesianGroupView _getCartesianGroupView();
    }

    internal interface IOverlayView : IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView
    {
        /// <summary>
        /// The method returns a List of GroupView, so callers receive a list rather than an array.
        /// </summary>
        CartesianPlotView3 _getCartesianPlotView();
        List<GroupView> _getGroupViews();
    }

    internal interface SeriesDefinition : IGenericEncodingsHost<IEncodingsDefinition>, IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, ISwapAxesProvider, IAxisModeProvider
    {
        /// <summary>
        /// Exposes a comparer over IView, which callers can use to order views.
        /// </summary>
        IComparer2<IView> _visualViewOrderComparer { get; }
    }
    internal interface ILabelShapeView : ILabelView, IView, IInterfaceQueryable, IRotatableLabelView, ITextLabelView, IHitTestable, IChartElement3, IChartElement2, ITranslatableLabelView
    {
        IJunctionSource _labelShape();
        ITransform2 _getTransformInfo();
    }
    /// <summary>
    /// _build takes no arguments, so an implementer must build from its own state.
    /// </summary>
    internal interface IBuildable
    {
        ana _build();
    }
    /// <summary>
    /// Returns a point from a transform matrix and attachment info alone, with no other inputs.
    /// </summary>
    internal interface JunctionLayouter
    {
        IPoint2 _getJunction(ITransformMatrix matrix, PointAttachmentInfo attachment);
    }

    internal interface IPointLabelView : ILabelShapeView, ILabelView, IView, IInterfaceQueryable, IRotatableLabelView, ITextLabelView, IHitTestable, IChartElement3, IChartElement2, ITranslatableLabelView, IIdentifiableView
    {
        IPointView2 _pointView();
    }
    /// <summary>
    /// Takes no arguments and returns a string, so text can be supplied by a call made when it is
    /// needed.
    /// </summary>
    internal delegate string TextProvider();
    /// <summary>
    /// Pairs a text getter with a setter on top of IAttachmentAxis.
    /// </summary>
    internal interface IJunctionSource : IAttachmentAxis
    {
        string _getText();
        void _setText(string _text);
    }
    /// <summary>
    /// _getValue is nullable, so a missing value can be returned as null, while _getDimension
    /// returns a ChartValue.
    /// </summary>
    internal interface IChartElement : IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
    {
        System.Nullable<double> _getValue();
        ChartValue _getDimension();
    }
    /// <summary>
    /// Both classes add only a const string equal to the class name. Because it is const, the
    /// compiler inlines its value at each use site.
    /// </summary>
    internal class MirrorCartesianRadial : ChartElementBase3
    {
        public const string _type = "MirrorCartesianRadial";
    }
    internal class MirrorCartesianXy : ChartElementBase3
    {
        public const string _type = "MirrorCartesianXy";
    }

}
