namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

    /// <summary>Implements definition of a color position in a gradient.</summary>
    internal interface IGradientPosition : IChartOption
    {
        /// <summary>Gets or sets color position keyword.</summary>
        GrapeCity.DataVisualization.Options.GradientPositionKeyword keyword { get; set; }
        /// <summary>Gets or sets color position offset.</summary>
        double offset { get; set; }
    }

    /// <summary>Implements definition of aggregation specification.</summary>
    internal interface IAggregateItem : IChartOption
    {

        /// <summary>Gets or sets aggregate method.</summary>
        GrapeCity.DataVisualization.Options.Aggregate AggregateOption2 { get; set; }
        /// <summary>Gets or sets value field name.</summary>
        string field { get; set; }
        /// <summary>Gets or sets output field name.</summary>
        string outputAs { get; set; }

    }

    /// <summary>Implements definition of aggregation transform.</summary>
    internal interface IAggregateTransform : ITransform, IChartOption
    {
        /// <summary>Gets or sets aggregate definitions.</summary>
        System.Collections.Generic.List<IAggregateItem> aggregate { get; set; }
        /// <summary>Gets or sets group definition.</summary>
        System.Collections.Generic.List<string> groupby { get; set; }
        /// <summary>Gets or sets concatenation definition.</summary>
        IConcat concat { get; set; }

    }

    /// <summary>Implements definition of chart animation.</summary>
    internal interface IAnimation : IChartOption
    {
        /// <summary>Gets or sets animation mode.</summary>
        GrapeCity.DataVisualization.Options.AnimationMode mode { get; set; }
        /// <summary>Gets or sets animation duration.</summary>
        System.Nullable<double> duration { get; set; }
        /// <summary>Gets or sets animation easing.</summary>
        GrapeCity.DataVisualization.Options.AnimationEasing easing { get; set; }
        /// <summary>Gets or sets delay before the animation starts.</summary>
        double startDelay { get; set; }
        /// <summary>Gets or sets delay after the animation ends.</summary>
        double endDelay { get; set; }
        /// <summary>Gets or sets whether the animation is staggered.</summary>
        bool staggering { get; set; }

    }

    /// <summary>Implements definition of an annotation.</summary>
    /// <exclude/>
    internal interface IAnnotation2 : IStyled, IChartOption
    {
        /// <summary>Gets or sets offset.</summary>
        string offset { get; set; }
        /// <summary>Gets or sets style.</summary>
        StyleOption style { get; set; }
        /// <summary>Gets or sets annotation label.</summary>
        string label { get; set; }
        /// <summary>Gets or sets placement.</summary>
        GrapeCity.DataVisualization.Options.Placement placement
        {
            // The placement getter and setter are declared separately but form one read-write
            // property, so an implementer must supply both accessors.
            get;
            set;
        }
        /// <summary>Gets or sets position.</summary>
        GrapeCity.DataVisualization.Options.AnnotationPosition position { get; set; }
        /// <summary>
        /// Gets or sets pointPath. <para/>
        /// </summary>
        string pointPath { get; set; }

    }

    /// <summary>Implements chart axis options.</summary>
    internal interface IAxisTyped : IChartOption
    {
        /// <summary>Gets chart axis type.</summary>
        GrapeCity.DataVisualization.Options.AxisType type { get; }

    }

    /// <summary>Represent "Sort axis by dimension" specification.</summary>
    /// <exclude/>
    internal interface IAscendingDimension : IChartOption
    {
        /// <summary>
        ///  Gets a value indicating whether sort specification is
        /// ascending ("Ascending" "True"), or descending ("Ascending" "False").
        /// </summary>
        bool isAscendingDimension { get; }
    }

    /// <summary>Implements chart axis options.</summary>
    internal interface IAxis2 : IChartOption
    {
        /// <summary>Gets or sets chart axis type.</summary>
        GrapeCity.DataVisualization.Options.AxisType type { get; set; }
        /// <summary>
        /// Gets or sets the plot configurations that this chart axis is applied to. <para/>
        /// </summary>
        System.Collections.Generic.List<string> plots { get; set; }
        /// <summary>
        /// Gets or sets the axis title. If it’s not set, there will be no title to the axis. <para/>
        /// </summary>
        string title { get; set; }
        /// <summary>
        /// Gets or sets the position property specifies where the axis will be. <para/>
        /// </summary>
        System.Nullable<GrapeCity.DataVisualization.Options.AxisPosition> position { get; set; }
        /// <summary>
        /// Gets or sets the tooltip of the axis.
        /// </summary>
        TooltipOption tooltip { get; set; }
        /// <summary>
        /// Gets or sets the trackers. <para/>
        /// </summary>
        System.Collections.Generic.List<ITracker> trackers { get; set; }
        /// <summary>
        /// Gets or sets the overlappingLabels property specifies how to show overlapped tick mark labels. <para/>
        /// </summary>
        System.Nullable<GrapeCity.DataVisualization.Options.OverlappingLabels> overlappingLabels { get; set; }
        /// <summary>
        /// Gets or sets the labels position: Inside or Outside the chart axis. <para/>
        /// </summary>
        System.Nullable<GrapeCity.DataVisualization.Options.AxisPosition> labels { get; set; }
        /// <summary>
        /// Gets or sets minimum scaling value. <para/>
        /// </summary>
        ValueOption min { get; set; }
        /// <summary>
        /// Gets or sets maximum scaling value. <para/>
        /// </summary>
        ValueOption max { get; set; }
        /// <summary>
        /// Gets or sets the format to display the axis tick and hover labels. <para/>
        /// </summary>
        IValueFormat format { get; set; }
        /// <summary>
        /// Gets or sets the value axis scale. <para/>
        /// </summary>
        IScale scale { get; set; }
        /// <summary>
        /// Gets or sets whether to set the axis to percentage stack. <para/>
        /// </summary>
        System.Nullable<bool> percentage { get; set; }
        /// <summary>
        /// Gets or sets the style of the axis. <para/>
        /// </summary>
        StyleOption style { get; set; }
        /// <summary>
        /// Gets or sets the axis tick label text style. <para/>
        /// </summary>
        TextStyleOption textStyle { get; set; }
        /// <summary>
        /// Gets or sets the mouse hover label style for axis tick labels. <para/>
        /// </summary>
        TextStyleOption hoverStyle { get; set; }
        /// <summary>
        /// Gets or sets the label text style of the axis. <para/>
        /// </summary>
        IPaddedTextStyle labelStyle { get; set; }
        /// <summary>
        /// Gets or sets format of an axis title. <para/>
        /// </summary>
        IPaddedTextStyle titleStyle { get; set; }
        /// <summary>
        /// Gets or sets tick mark unit of major ticks. <para/>
        /// </summary>
        IAxisUnit majorUnit { get; set; }
        /// <summary>
        /// Gets or sets tick mark unit of minor ticks. <para/>
        /// </summary>
        IAxisUnit minorUnit { get; set; }
        /// <summary>
        /// Gets or sets date time interval mode. <para/>
        /// </summary>
        System.Nullable<GrapeCity.DataVisualization.Options.DateMode> dateMode { get; set; }
        /// <summary>
        /// Gets or sets tick style for major ticks. <para/>
        /// </summary>
        System.Nullable<GrapeCity.DataVisualization.Options.TickMark> majorTicks { get; set; }
        /// <summary>
        /// Gets or sets tick style for minor ticks. <para/>
        /// </summary>
        System.Nullable<GrapeCity.DataVisualization.Options.TickMark> minorTicks { get; set; }
        /// <summary>
        /// Gets or sets tick size of the axis for major ticks. <para/>
        /// </summary>
        System.Nullable<double> majorTickSize { get; set; }
        /// <summary>
        /// Gets or sets tick size of the axis for minor ticks. <para/>
        /// </summary>
        System.Nullable<double> minorTickSize { get; set; }
        /// <summary>
        /// Gets or sets style of major tickmarks. <para/>
        /// </summary>
        StyleOption majorTickStyle { get; set; }
        /// <summary>
        /// Gets or sets style of minor tickmarks. <para/>
        /// </summary>
        StyleOption minorTickStyle { get; set; }
        /// <summary>
        /// Gets or sets whether to show major gridlines perpendicular to the axis. <para/>
        /// </summary>
        bool majorGrid { get; set; }
        /// <summary>
        /// Gets or sets whether to show minor gridlines perpendicular to the axis <para/>
        /// </summary>
        bool minorGrid { get; set; }
        /// <summary>
        /// Gets or sets line style for major gridlines. <para/>
        /// </summary>
        StyleOption majorGridStyle { get; set; }
        /// <summary>
        /// Gets or sets line style for minor gridlines. <para/>
        /// </summary>
        StyleOption minorGridStyle { get; set; }
        /// <summary>
        /// Gets or sets axis line style. <para/>
        /// </summary>
        StyleOption lineStyle { get; set; }
        /// <summary>
        /// Gets or sets origin for plot group. <para/>
        /// </summary>
        System.Nullable<double> origin { get; set; }
        /// <summary>
        /// Gets or sets whether to reverse the axis. <para/>
        /// </summary>
        System.Nullable<bool> reversed { get; set; }
        /// <summary>
        /// Gets or sets the angle of axis labels. <para/>
        /// </summary>
        System.Collections.Generic.List<System.Nullable<double>> labelAngle { get; set; }
        /// <summary>
        /// Gets or sets whether to show axis line. <para/>
        /// </summary>
        System.Nullable<bool> axisLine { get; set; }
        /// <summary>
        /// Gets or sets value represents the base of the log in logarithmic scale. <para/>
        /// </summary>
        System.Nullable<double> logBase { get; set; }
        /// <summary>
        /// Gets or sets horizontal alignment for tick labels. <para/>
        /// </summary>
        System.Nullable<GrapeCity.DataVisualization.Options.HAlign> labelAlignment { get; set; }
        /// <summary>
        /// Gets or sets width of axis. <para/>
        /// </summary>
        ValueOption width { get; set; }
        /// <summary>
        /// Gets or sets height of axis. <para/>
        /// </summary>
        ValueOption height { get; set; }
        /// <summary>
        /// Gets or sets maximum width of axis. <para/>
        /// </summary>
        ValueOption maxWidth { get; set; }
        /// <summary>
        /// Gets or sets maximum height of axis. <para/>
        /// </summary>
        ValueOption maxHeight { get; set; }
        /// <summary>
        /// Gets or sets category axis view size. <para/>
        /// </summary>
        System.Nullable<double> viewSize { get; set; }
        /// <summary>
        /// Gets or sets whether to show scroll bar on X axis if viewSize is enabled. <para/>
        /// </summary>
        System.Nullable<bool> scrollbarVisible { get; set; }
        /// <summary>
        /// Gets or sets grid style for group grid.
        /// </summary>
        GrapeCity.DataVisualization.Options.TickMark groupGrid { get; set; }
        /// <summary>
        /// Gets or sets style of group grids of the axis. <para/>
        /// </summary>
        StyleOption groupGridStyle { get; set; }
        /// <summary>
        /// Gets or sets whether to use actual max. <para/>
        /// </summary>
        System.Nullable<bool> useActualMax { get; set; }
        /// <summary>
        /// Gets or sets whether to use actual min. <para/>
        /// </summary>
        System.Nullable<bool> useActualMin { get; set; }
        /// <summary>
        /// Gets or sets rules applied to axis. <para/>
        /// </summary>
        System.Collections.Generic.List<IRule> rules { get; set; }
        /// <summary>
        /// Gets or sets unit label for value axis. <para/>
        /// </summary>
        IUnitLabel unitLabel { get; set; }
        /// <summary>
        /// Gets or sets padding outside the auto calculated axis tick extent for value axis.
        /// </summary>
        double axisPadding { get; set; }
        /// <summary>
        /// Gets or sets axis label rich text content. <para/>
        /// </summary>
        System.Collections.Generic.List<string> labelTemplate { get; set; }
        /// <summary>Gets or sets axis plugins.</summary>
        System.Collections.Generic.List<IPlugin> plugins { get; set; }
        /// <summary>Gets or sets name for chart axis.</summary>
        string name { get; set; }

    }

    /// <summary>Represent chart tick mark interval unit definition.</summary>
    /// <exclude/>
    internal interface IAxisUnit : IChartOption
    {
        /// <summary>Gets or sets "unit" property.</summary>
        System.Nullable<double> value { get; set; }
        /// <summary>Gets or sets "dateMode" property.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.DateMode> dateMode { get; set; }
    }

    /// <summary>Implements aggregated and sorted field definition.</summary>
    internal interface IAggregateSort : IFieldRef, IChartOption
    {
        /// <summary>Gets or sets aggregate to calculate the value.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }

        /// <summary>
        /// Gets or sets an object defining sorting order for the field.
        /// </summary>
        SortOption SortSettings { get; set; }

    }

    /// <summary>Implements cluster option.</summary>
    /// <excluded/>
    internal interface IClusterBar : IChartOption
    {
        /// <summary>
        /// Gets or sets the field name to aggregate.
        /// </summary>
        string valueField { get; set; }
        /// <summary>
        /// Gets or sets the group field. <para/>
        /// </summary>
        ChartValue KeyItem { get; set; }
        /// <summary>
        /// Gets or sets line width. <para/>
        /// </summary>
        System.Nullable<double> width { get; set; }
        /// <summary>
        /// Gets or sets which cluster of data to apply the visual property. <para/>
        /// </summary>
        string cluster { get; set; }
    }

    /// <summary>Implements styled item option.</summary>
    /// <exclude/>
    internal interface IStyledItem : IStyled, IChartOption
    {
        /// <summary>Gets or sets the style. </summary>
        StyleOption style { get; set; }

    }

    /// <summary>Specification of funnel and bar shape.</summary>
    /// <excluded/>
    internal interface IFunnelBar : IChartOption
    {
        /// <summary>Gets or sets bottomWidth.</summary>
        System.Nullable<double> bottomWidth { get; set; }
        /// <summary>Gets or sets topWidth.</summary>
        System.Nullable<double> topWidth { get; set; }
        /// <summary>Gets or sets neckHeight.</summary>
        System.Nullable<double> neckHeight { get; set; }
        /// <summary>Gets or sets width.</summary>
        System.Nullable<double> width { get; set; }
        /// <summary>Gets or sets overlap.</summary>
        System.Nullable<double> overlap { get; set; }
        /// <summary>Gets or sets corners specification.</summary>
        IBorderRadius borderRadius { get; set; }
        /// <summary>Gets or sets funnelType.</summary>
        GrapeCity.DataVisualization.Options.FunnelType funnelType { get; set; }
    }

    /// <summary>Specification of binning.</summary>
    /// <excluded/>
    internal interface IBinning : IChartOption
    {
        /// <summary>Gets or sets bin steps.</summary>
        System.Collections.Generic.List<double> steps { get; set; }
    }

    /// <summary>Implements definition of transform with binning options.</summary>
    /// <exclude/>
    internal interface IBinTransform : ITransform, IChartOption
    {
        /// <summary>Gets or sets binning options.</summary>
        IBinning bin { get; set; }
        /// <summary>Gets or sets value field name.</summary>
        string field { get; set; }
        /// <summary>Gets or sets output field name.</summary>
        string outputAs { get; set; }

    }

    /// <summary>Supports "borderRadius" corners specification.</summary>
    /// <exclude/>
    internal interface IBorderRadius : IChartOption
    {
        /// <summary>Gets or sets horizontal border radius.</summary>
        ICornerRadii horizontalRadius { get; set; }
        /// <summary>Gets or sets vertical border radius.</summary>
        ICornerRadii verticalRadius { get; set; }
    }

    /// <summary>Supports "borderRadius" corners specification.</summary>
    /// <exclude/>
    internal interface ICornerRadii : IChartOption
    {
        /// <summary>Gets or sets topLeft corner radius.</summary>
        ValueOption topLeft { get; set; }
        /// <summary>Gets or sets topRight corner radius.</summary>
        ValueOption topRight { get; set; }
        /// <summary>Gets or sets bottomRight corner radius.</summary>
        ValueOption bottomRight { get; set; }
        /// <summary>Gets or sets bottomLeft corner radius.</summary>
        ValueOption bottomLeft { get; set; }
    }

    /// <summary>Implements style with background color.</summary>
    /// <exclude/>
    internal interface IBackgroundStyle : StyleOption, IChartOption
    {

        /// <summary>
        /// Gets or sets backgroundColor.
        /// </summary>
        IColorOption backgroundColor
        {
            // The background color is typed as IColorOption, not a string, so it can carry any
            // color option kind that IColorOption.ColorType reports, not only a single CSS color.
            get; set;
        }
    }

    /// <summary>Implements definition of calculation for dataset transform.</summary>
    /// <exclude/>
    internal interface ICalculateTransform : ITransform, IChartOption
    {
        /// <summary>
        /// Gets or sets calculate. 
        /// Use the calculate expression to calculate a new field from existing fields.
        /// </summary>
        string calculate { get; set; }

        /// <summary>Gets or sets output field name.</summary>
        string outputAs { get; set; }

    }

    /// <summary>Implements definition of distinct field values.</summary>
    /// <exclude/>
    internal interface IDistinctTransform : IFieldRef, IChartOption
    {
        /// <summary>Gets or sets sort definition.</summary>
        SortOption sort { get; set; }
        /// <summary>Gets or sets whether nulls are excluded.</summary>
        bool excludeNulls { get; set; }
        /// <summary>Gets or sets filter.</summary>
        IFilterCondition filter { get; set; }
        /// <summary>Gets or sets date mode.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.DateMode> dateMode { get; set; }
        /// <summary>Gets or sets whether to sort only before grouping.</summary>
        bool onlySortBeforeGrouping { get; set; }

    }

    /// <summary>Implements definition of a rule based group.</summary>
    /// <exclude/>
    internal interface IRangeGroup : IFieldRef, IChartOption
    {
        /// <summary>Gets or sets aggregate method.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }
        /// <summary>Gets or sets sort definition.</summary>
        SortOption sort { get; set; }
        /// <summary>Gets or sets rule items.</summary>
        System.Collections.Generic.List<IRuleItem> items { get; set; }

    }

    /// <summary>Implements color option.</summary>
    /// <exclude/>
    internal interface IColorOption : IChartOption
    {
        /// <summary>Gets color option type.</summary>
        GrapeCity.DataVisualization.Options.ColorOptionType ColorType { get; }

    }

    /// <summary>Implements a color range.</summary>
    /// <exclude/>
    internal interface IGradientRange : IChartOption
    {
        /// <summary>Gets or sets upper bound of the range.</summary>
        System.Nullable<double> to { get; set; }
        /// <summary>Gets or sets color of the range.</summary>
        IColorOption color { get; set; }

    }

    /// <summary>Implements a gradient stop.</summary>
    /// <exclude/>
    internal interface IGradientStop2 : IChartOption
    {
        /// <summary>Gets or sets stop color.</summary>
        string color { get; set; }
        /// <summary>Gets or sets stop position.</summary>
        System.Nullable<double> stop { get; set; }

    }

    /// <summary>Implements definition of concatenation.</summary>
    /// <exclude/>
    internal interface IConcat : IChartOption
    {
        /// <summary>Gets or sets the type with which data items will be concatenated
        /// </summary>
        GrapeCity.DataVisualization.Options.ConcatType ConcatKind
        {
            // ConcatKind picks how data items are joined; customArray holds the extra integers
            // that only the custom concat type uses.
            get; set;
        }

        /// <summary>
        /// Gets or sets a additional data for concat custom type.
        /// </summary>
        System.Collections.Generic.List<int> customArray { get; set; }

    }

    /// <summary>Implements chart configuration.</summary>
    /// <exclude/>
    internal interface IChartConfig : IChartOption
    {
        /// <summary>Gets or sets header.
        /// </summary>
        IHeader header
        {
            // The header is an interface-typed option, so any IHeader implementation can be
            // assigned; a null value carries no header settings to the chart configuration.
            get; set;
        }

        /// <summary>
        /// Gets or sets footer. 
        /// </summary>
        IFooter footer {
            // The footer mirrors the header contract member for member, so changes to one
            // interface usually belong in the other too.
            get;
            set;
        }

        /// <summary>
        /// Gets or sets the palette for automatic coloring of data series.
        /// </summary>
        System.Collections.Generic.List<PaletteColor> palette { get; set; }

        /// <summary>
        /// Gets or sets shapes. 
        /// </summary>
        System.Collections.Generic.List<AcjOptions> shapes { get; set; }

        /// <summary>
        /// Gets or sets plot areas of the chart.
        /// </summary>
        System.Collections.Generic.List<PlotAreaConfig> plotAreas
        {
            // Plot areas are held as a list of PlotAreaConfig; plotAreaLayout describes how
            // several of them are arranged within the chart.
            get; set;
        }

        /// <summary>Gets or sets the layout of multiple plot areas within the chart.</summary>
        IPlotAreaLayout plotAreaLayout { get; set; }

        /// <summary>Gets or sets a wrapper object of chart style properties. </summary>
        StyleOption dvStyle { get; set; }

        /// <summary>Gets or sets chart legend.</summary>
        ILegend2 legend
        {
            // The chart-level legend uses ILegend2, which carries margin, orientation, wrapping
            // and styles but no items, ranges or gradient; those belong to ILegendOptions.
            get; set;
        }

        /// <summary>Gets or sets chart selection mode.</summary>
        GrapeCity.DataVisualization.Options.SelectionMode selectionMode { get; set; }

        /// <summary>Gets or sets selected style modifiers.</summary>
        SelectionStyleOption selectedStyle { get; set; }

        /// <summary>Gets or sets unselected style modifiers.</summary>
        SelectionStyleOption unselectedStyle { get; set; }

        /// <summary>Gets or sets selected text style modifiers.</summary>
        TextStyleOption selectedTextStyle { get; set; }

        /// <summary>Gets or sets non-selected text style modifiers.</summary>
        TextStyleOption unselectedTextStyle { get; set; }

        /// <summary>Gets or sets chart-level style configurations.</summary>
        StyleOption style { get; set; }

        /// <summary>Gets or sets default data series text style modifiers.</summary>
        TextStyleOption textStyle { get; set; }

        /// <summary>
        /// Gets or sets an object defining global bar widths and corner radius attributes for bar and column charts.
        /// </summary>
        IFunnelBar bar { get; set; }

        /// <summary>Gets or sets padding.</summary>
        PaddingOption padding { get; set; }

        /// <summary>Gets or sets plugins.</summary>
        System.Collections.Generic.List<IPlugin> plugins { get; set; }

    }

    /// <summary>
    /// Implements a plugin definition.
    /// </summary>
    /// <excluded/>
    internal interface IPlugin : IChartOption
    {
        /// <summary>Gets or sets name of the plugin.</summary>
        string name { get; set; }
        /// <summary>Gets or sets the type of the plugin.</summary>
        string type { get; set; }
        /// <summary>
        /// Gets or sets arguments of the configured plugin.
        /// </summary>
        IChartOption arguments { get; set; }
    }

    /// <summary>Implements aggregated field definition with alias.</summary>
    /// <exclude/>
    internal interface IAliasAggregate : IFieldRef, IChartOption
    {
        /// <summary>
        /// Gets or sets aggregate.
        /// </summary>
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }

        /// <summary>Gets or sets alias.</summary>
        string alias {
            // The alias names the aggregated field separately from the source field inherited from
            // IFieldRef, so one field can be aggregated several times under different aliases.
            get;
            set;
        }

    }

    /// <summary>Implements padded item definition.</summary>
    /// <exclude/>
    internal interface IPaddedItem : IChartOption
    {
        /// <summary>
        /// Gets or sets padding. <para/>
        /// </summary>
        PaddingOption padding { get; set; }

    }

    /// <summary>
    /// Implements layout parameters for plots.
    /// </summary>
    /// <exclude/>
    internal interface ILayoutPlots : IChartOption
    {
        /// <summary>Gets or sets plots. </summary>
        System.Collections.Generic.List<string> plots { get; set; }

        /// <summary>Gets or sets layout mode. </summary>
        string layoutMode { get; set; }
    }

    /// <summary>Specifies single color.</summary>
    /// <exclude/>
    internal interface IColorFill : IColorOption, IChartOption
    {
        /// <summary>
        /// Color in css string format. <para/>
        /// </summary>
        string color { get; set; }
    }

    /// <summary>
    /// Implements moving average specification.
    /// </summary>
    /// <exclude/>
    internal interface IMovingAverage : IChartData, IStyled, IChartOption
    {
        /// <summary>
        /// Gets or sets period. <para/>
        /// </summary>
        System.Nullable<double> period { get; set; }

    }

    /// <summary>Implements label option.</summary>
    /// <exclude/>
    internal interface ILabelTemplate : IChartOption
    {
        /// <summary>Gets or sets scope.</summary>
        string scope { get; set; }
        /// <summary>Gets or sets template. <para/></summary>
        string template { get; set; }
        /// <summary>Gets or sets format. <para/></summary>
        IValueFormat format { get; set; }
        /// <summary>Gets or sets how to show overlapped labels.</summary>
        GrapeCity.DataVisualization.Options.OverlappingLabels overlappingLabels { get; set; }
        /// <summary>
        /// Gets or sets an object defining the style attributes of the label.
        /// </summary>
        StyleOption style { get; set; }
        /// <summary>
        /// Gets or sets an object that defines the label text style attributes. 
        /// </summary>
        TextStyleOption textStyle { get; set; }
    }

    /// <summary>Implements data set definition.</summary>
    /// <exclude/>
    internal interface IDataSet : IChartOption
    {
        /// <summary>Gets or sets name.</summary>
        string Name { get; set; }
        /// <summary>Gets or sets type.</summary>
        string SeriesType { get; set; }
        /// <summary>Gets or sets values.</summary>
        System.Collections.Generic.List<object> values { get; set; }
        /// <summary>Gets or sets date formats.</summary>
        System.Collections.Generic.List<string> dateFormats { get; set; }
    }

    /// <summary>Supports "symbolTemplate" in legend.</summary>
    /// <exclude/>
    internal interface IMarkerStyle : StyleOption, IChartOption
    {
        /// <summary>Backgound style for symbol.</summary>
        StyleOption backgroundStyle { get; set; }
        /// <summary>Drawing style for symbol.</summary>
        StyleOption symbolStyle { get; set; }
        /// <summary>Symbol shape.</summary>
        string symbolShape { get; set; }
        /// <summary>Symbol size.</summary>
        System.Nullable<double> symbolSize { get; set; }
        /// <summary>Symbol border radius</summary>
        IBorderRadius borderRadius { get; set; }
        /// <summary>Quadrangle symbol style object.</summary>
        QuadrangleStyleOption quadrangleStyle { get; set; }
        /// <summary>Line symbol style object.</summary>
        StyleOption lineStyle { get; set; }
    }

    /// <summary>Implements definition of group specification.</summary>
    /// <exclude/>
    internal interface IGroupSort : IFieldRef, IChartOption
    {
        /// <summary>Gets or sets sort definition.</summary>
        SortOption SortOrder { get; set; }
        /// <summary>Gets or sets group.</summary>
        GrapeCity.DataVisualization.Options.Group group { get; set; }
        /// <summary>Gets or sets whether nulls are excluded.</summary>
        bool excludeNulls { get; set; }
        /// <summary>Gets or sets whether to sort only before grouping.</summary>
        bool onlySortBeforeGrouping { get; set; }

    }

    /// <summary>Implements chart data definition.</summary>
    /// <exclude/>
    internal interface IChartData2 : IChartOption
    {
        /// <summary>Gets or sets plots.</summary>
        System.Collections.Generic.List<PlotConfig3> plots { get; set; }
        /// <summary>Gets or sets chart configuration.</summary>
        IChartConfig config { get; set; }
        /// <summary>Gets or sets data sets.</summary>
        System.Collections.Generic.List<IDataSet> Data { get; set; }
        /// <summary>Gets or sets transforms.</summary>
        System.Collections.Generic.List<ITransform> transform { get; set; }
    }

    /// <summary>Implements annotation with size and angle.</summary>
    /// <exclude/>
    internal interface IRotatedLabel : IAnnotation2, IStyled, IChartOption
    {
        /// <summary>Gets or sets width.</summary>
        double width { get; set; }
        /// <summary>Gets or sets height.</summary>
        double height { get; set; }
        /// <summary>Gets or sets angle.</summary>
        System.Nullable<double> angle { get; set; }
    }

    /// <summary>Implements field reference.</summary>
    /// <exclude/>
    internal interface IFieldRef : IChartOption
    {
        /// <summary>Gets or sets field name.</summary>
        string field { get; set; }
        /// <summary>Gets or sets label.</summary>
        string label { get; set; }
    }

    /// <summary>Implements error bar definition.</summary>
    /// <exclude/>
    internal interface IErrorBar : IStyled, IChartOption
    {
        /// <summary>Gets or sets style.</summary>
        StyleOption style { get; set; }
        /// <summary>Gets or sets label.</summary>
        string label { get; set; }
        /// <summary>Gets or sets whether end caps are drawn.</summary>
        bool endCap { get; set; }
        /// <summary>Gets or sets error type.</summary>
        GrapeCity.DataVisualization.Options.ErrorBarErrorType errorType { get; set; }
        /// <summary>Gets or sets direction.</summary>
        GrapeCity.DataVisualization.Options.ErrorBarDirection direction { get; set; }
        /// <summary>Gets or sets orientation.</summary>
        GrapeCity.DataVisualization.Options.ErrorBarOrientation orientation { get; set; }
        /// <summary>Gets or sets value.</summary>
        System.Nullable<double> value { get; set; }
        /// <summary>Gets or sets fields.</summary>
        System.Collections.Generic.List<string> field { get; set; }
        /// <summary>Gets or sets detail level.</summary>
        GrapeCity.DataVisualization.Options.DetailLevel detailLevel { get; set; }
        /// <summary>Gets or sets detail keys.</summary>
        System.Collections.Generic.List<ChartValue> detailKey { get; set; }
        /// <summary>Gets or sets error values.</summary>
        System.Collections.Generic.List<IErrorValue> errorValues { get; set; }
        /// <summary>Gets or sets error field.</summary>
        string errorField { get; set; }
        /// <summary>Gets or sets aggregate method.</summary>
        GrapeCity.DataVisualization.Options.Aggregate aggregate { get; set; }
    }

    /// <summary>Implements error value definition.</summary>
    /// <exclude/>
    internal interface IErrorValue : IChartOption
    {
        /// <summary>Gets or sets positive error.</summary>
        System.Nullable<double> positive { get; set; }
        /// <summary>Gets or sets negative error.</summary>
        System.Nullable<double> negative { get; set; }
    }

    /// <summary>Implements tick intervals definition.</summary>
    /// <exclude/>
    internal interface ITickIntervals : IChartOption
    {
        /// <summary>Gets or sets major tick interval.</summary>
        double majorTickInterval { get; set; }
        /// <summary>Gets or sets minor tick interval.</summary>
        double minorTickInterval { get; set; }
        /// <summary>Gets or sets label interval.</summary>
        double labelInterval { get; set; }
    }

    /// <summary>Implements linear trend specification.</summary>
    /// <exclude/>
    internal interface ILinearTrend : IChartData, IStyled, IChartOption
    {
        /// <summary>Gets or sets intercept.</summary>
        System.Nullable<double> intercept { get; set; }
        /// <summary>Gets or sets forecast.</summary>
        ForecastOption forecast { get; set; }
    }

    /// <summary>Implements field filter definition.</summary>
    /// <exclude/>
    internal interface IFieldFilter : ChartAxis2, IChartOption
    {
        /// <summary>Gets or sets field name.</summary>
        string field { get; set; }
        /// <summary>Gets or sets label.</summary>
        string label { get; set; }
        /// <summary>Gets or sets aggregate method.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }
        /// <summary>Gets or sets whether nulls are excluded.</summary>
        bool excludeNulls { get; set; }
        /// <summary>Gets or sets sort definitions.</summary>
        System.Collections.Generic.List<SortOption> sort { get; set; }
        /// <summary>Gets or sets filter.</summary>
        IFilterCondition filter { get; set; }
    }

    /// <summary>Implements filter by value.</summary>
    /// <exclude/>
    internal interface IFilterValue : IFilterCondition, IFieldRef, IChartOption, IIgnoreCase
    {
        /// <summary>Gets or sets value.</summary>
        ChartValue value { get; set; }
    }

    /// <summary>Implements group of filter conditions.</summary>
    /// <exclude/>
    internal interface IFilterGroup : IFilterCondition, IFieldRef, IChartOption
    {
        /// <summary>Gets or sets conditions.</summary>
        System.Collections.Generic.List<IFilterCondition> conditions { get; set; }
    }

    /// <summary>Implements case sensitivity option.</summary>
    /// <exclude/>
    internal interface IIgnoreCase : IChartOption
    {
        /// <summary>Gets or sets whether case is ignored.</summary>
        System.Nullable<bool> ignoreCase { get; set; }
    }

    /// <summary>Implements filter condition.</summary>
    /// <exclude/>
    internal interface IFilterCondition : IFieldRef, IChartOption
    {
        /// <summary>Gets or sets operator.</summary>
        string operate { get; set; }
    }

    /// <summary>Implements chart footer.</summary>
    /// <exclude/>
    internal interface IFooter : IChartOption
    {
        /// <summary>Gets or sets title.</summary>
        string title { get; set; }
        /// <summary>Gets or sets height.</summary>
        ValueOption height { get; set; }
        /// <summary>Gets or sets maximum height.</summary>
        ValueOption maxHeight { get; set; }
        /// <summary>Gets or sets padding.</summary>
        PaddingOption padding { get; set; }
        /// <summary>Gets or sets horizontal alignment.</summary>
        GrapeCity.DataVisualization.Options.HAlign hAlign { get; set; }
        /// <summary>Gets or sets vertical alignment.</summary>
        GrapeCity.DataVisualization.Options.VAlign vAlign { get; set; }
        /// <summary>Gets or sets style.</summary>
        StyleOption style { get; set; }
        /// <summary>Gets or sets text style.</summary>
        TextStyleOption textStyle { get; set; }
        /// <summary>Gets or sets width.</summary>
        ValueOption width { get; set; }
    }

    /// <summary>Implements chart header.</summary>
    /// <exclude/>
    internal interface IHeader : IChartOption
    {
        /// <summary>Gets or sets title.</summary>
        string title { get; set; }
        /// <summary>Gets or sets height.</summary>
        ValueOption height { get; set; }
        /// <summary>Gets or sets maximum height.</summary>
        ValueOption maxHeight { get; set; }
        /// <summary>Gets or sets padding.</summary>
        PaddingOption padding { get; set; }
        /// <summary>Gets or sets horizontal alignment.</summary>
        GrapeCity.DataVisualization.Options.HAlign hAlign { get; set; }
        /// <summary>Gets or sets vertical alignment.</summary>
        GrapeCity.DataVisualization.Options.VAlign vAlign { get; set; }
        /// <summary>Gets or sets style.</summary>
        StyleOption style { get; set; }
        /// <summary>Gets or sets text style.</summary>
        TextStyleOption textStyle { get; set; }
        /// <summary>Gets or sets width.</summary>
        ValueOption width { get; set; }
    }

    /// <summary>Implements value format.</summary>
    /// <exclude/>
    internal interface IValueFormat : IChartOption
    {
        /// <summary>Gets or sets format type.</summary>
        string type { get; set; }
        /// <summary>Gets or sets format value.</summary>
        string value { get; set; }
    }

    /// <summary>Implements polynomial trend specification.</summary>
    /// <exclude/>
    internal interface IPolynomialTrend : IChartData, IStyled, IChartOption
    {
        /// <summary>Gets or sets period.</summary>
        System.Nullable<int> period { get; set; }
        /// <summary>Gets or sets order.</summary>
        int order { get; set; }
        /// <summary>Gets or sets forecast.</summary>
        ForecastOption forecast { get; set; }
    }

    /// <summary>Implements data label placed along axes.</summary>
    /// <exclude/>
    internal interface IDataLabelPlacement : ILabelTemplate, IChartOption
    {
        /// <summary>Gets or sets placement along x axis.</summary>
        GrapeCity.DataVisualization.Options.DataLabelAxisPlacement xPlacement { get; set; }
        /// <summary>Gets or sets placement along y axis.</summary>
        GrapeCity.DataVisualization.Options.DataLabelAxisPlacement yPlacement { get; set; }
        /// <summary>Gets or sets position.</summary>
        GrapeCity.DataVisualization.Options.GCESPosition position { get; set; }
        /// <summary>Gets or sets angle type.</summary>
        GrapeCity.DataVisualization.Options.DataLabelAngleType angle { get; set; }
        /// <summary>Gets or sets connecting line type.</summary>
        GrapeCity.DataVisualization.Options.ConnectingLineType connectingLineType { get; set; }
        /// <summary>Gets or sets offset.</summary>
        string offset { get; set; }
        /// <summary>Gets or sets shape.</summary>
        IDataLabelShape shape { get; set; }
        /// <summary>Gets or sets connecting line style.</summary>
        StyleOption connectingLineStyle { get; set; }
    }

    /// <summary>Implements callout data label.</summary>
    /// <exclude/>
    internal interface IDataLabelCallout : ILabelTemplate, IChartOption
    {
        /// <summary>Gets or sets offset.</summary>
        string offset { get; set; }
        /// <summary>Gets or sets placement.</summary>
        GrapeCity.DataVisualization.Options.Placement placement { get; set; }
        /// <summary>Gets or sets shape.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.DataLabelShapeType> shape { get; set; }
        /// <summary>Gets or sets angle.</summary>
        System.Nullable<double> angle { get; set; }
        /// <summary>Gets or sets relative angle.</summary>
        System.Nullable<double> relativeAngle { get; set; }
        /// <summary>Gets or sets position.</summary>
        GrapeCity.DataVisualization.Options.AnnotationPosition position { get; set; }
        /// <summary>Gets or sets connecting line style.</summary>
        StyleOption connectingLineStyle { get; set; }
    }

    /// <summary>Implements data label shape.</summary>
    /// <exclude/>
    internal interface IDataLabelShape : IChartOption
    {
        /// <summary>Gets or sets content.</summary>
        string content { get; set; }
        /// <summary>Gets or sets label center.</summary>
        System.Collections.Generic.List<double> labelCenter { get; set; }
        /// <summary>Gets or sets shape scale.</summary>
        System.Collections.Generic.List<double> shapeScale { get; set; }
    }

    /// <summary>Implements size range.</summary>
    /// <exclude/>
    internal interface ISizeRange : IChartOption
    {
        /// <summary>Gets or sets minimum size.</summary>
        double minSize { get; set; }
        /// <summary>Gets or sets maximum size.</summary>
        double maxSize { get; set; }
    }

    /// <summary>Implements bar data label.</summary>
    /// <exclude/>
    internal interface IDataLabelBar : ILabelTemplate, IChartOption
    {
        /// <summary>Gets or sets horizontal alignment.</summary>
        GrapeCity.DataVisualization.Options.SwapBarHAlign hAlign { get; set; }
        /// <summary>Gets or sets vertical alignment.</summary>
        GrapeCity.DataVisualization.Options.VAlign vAlign { get; set; }
        /// <summary>Gets or sets offset.</summary>
        string offset { get; set; }
        /// <summary>Gets or sets angle.</summary>
        System.Nullable<double> angle { get; set; }
        /// <summary>Gets or sets shape.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.DataLabelShapeType> shape { get; set; }
        /// <summary>Gets or sets connecting line style.</summary>
        StyleOption connectingLineStyle { get; set; }
    }

    /// <summary>Implements padded data label.</summary>
    /// <exclude/>
    internal interface IDataLabelPadded : ILabelTemplate, IChartOption
    {
        /// <summary>Gets or sets minimum padding inside.</summary>
        double minPaddingInside { get; set; }
        /// <summary>Gets or sets padding outside.</summary>
        double paddingOutside { get; set; }
        /// <summary>Gets or sets connecting line style.</summary>
        StyleOption connectingLineStyle { get; set; }
    }

    /// <summary>Implements scaled animation.</summary>
    /// <exclude/>
    internal interface IAnimationScaled : IAnimation, IChartOption
    {
        /// <summary>Gets or sets scale.</summary>
        ValueOption scale { get; set; }
    }

    /// <summary>Implements image annotation.</summary>
    /// <exclude/>
    internal interface IImageSource : IAnnotation2, IStyled, IChartOption
    {
        /// <summary>Gets or sets width.</summary>
        System.Nullable<double> width { get; set; }
        /// <summary>Gets or sets height.</summary>
        System.Nullable<double> height { get; set; }
        /// <summary>Gets or sets angle.</summary>
        System.Nullable<double> angle { get; set; }
        /// <summary>Gets or sets image source.</summary>
        string source { get; set; }
    }

    /// <summary>Implements offset option.</summary>
    /// <exclude/>
    internal interface IOffset : IChartOption
    {
        /// <summary>Gets or sets offset.</summary>
        string offset { get; set; }
    }

    /// <summary>Implements text style with padding.</summary>
    /// <exclude/>
    internal interface IPaddedTextStyle : TextStyleOption, IChartOption
    {
        /// <summary>Gets or sets padding.</summary>
        PaddingOption padding { get; set; }
    }

    /// <summary>Implements typed field reference.</summary>
    /// <exclude/>
    internal interface ITypedField : IFieldRef, IChartOption
    {
        /// <summary>Gets or sets type.</summary>
        string type { get; set; }
    }
}
