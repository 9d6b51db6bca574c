namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>Implements legend of ActiveReports chart.</summary>
    /// <exclude/>
    internal interface ILegend2 : IChartOption, IPositionedItem
    {
        /// <summary>Gets or sets margin.</summary>
        MarginOption margin { get; set; }
        /// <summary>Gets or sets orientation.</summary>
        System.Nullable<GrapeCity.DataVisualization.Chart.Orientation> orientation { get; set; }
        /// <summary>Gets or sets title position.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.Position> titlePosition { get; set; }
        /// <summary>Gets or sets whether items are wrapped.</summary>
        System.Nullable<bool> wrapping { get; set; }
        /// <summary>Gets or sets style.</summary>
        LegendStyleOption style { get; set; }
        /// <summary>Gets or sets text style.</summary>
        TextStyleOption textStyle { get; set; }
        /// <summary>Gets or sets title style.</summary>
        TextStyleOption titleStyle { get; set; }
        /// <summary>Gets or sets hover style.</summary>
        TextStyleOption hoverStyle { get; set; }
        /// <summary>Gets or sets padding.</summary>
        PaddingOption padding { get; set; }
        /// <summary>Gets or sets item padding.</summary>
        PaddingOption itemPadding { get; set; }
        /// <summary>Gets or sets space between items.</summary>
        ValueOption itemSpace { get; set; }
        /// <summary>Gets or sets label position.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.Position> labelPosition { get; set; }
    }

    /// <summary>Implements gradient of legend of ActiveReports chart.</summary>
    /// <exclude/>
    internal interface IGradient : IChartOption
    {
        /// <summary>
        /// Gets or sets a value indicating whether the gradient is enabled.
        /// </summary>
        bool enabled { get; set; }
        /// <summary>Gets or sets minimum value.</summary>
        System.Nullable<double> min { get; set; }
        /// <summary>Gets or sets maximum value.</summary>
        System.Nullable<double> max { get; set; }
        /// <summary>
        /// Gets or sets unit value to use.
        /// </summary>
        System.Nullable<double> unit { get; set; }
        /// <summary>
        /// Color stops for gradient legend.
        /// </summary>
        System.Collections.Generic.List<string> palette { get; set; }
    }

    /// <summary>Implements rule item.</summary>
    /// <exclude/>
    internal interface IRuleItem : IChartOption
    {
        /// <summary>Gets or sets title.</summary>
        string title { get; set; }
        /// <summary>Gets or sets rule type.</summary>
        string ruleType { get; set; }
    }

    /// <summary>Implements legend item.</summary>
    /// <exclude/>
    internal interface ILegendItem2 : IChartOption
    {
        /// <summary>Gets or sets text.</summary>
        string text { get; set; }
        /// <summary>Gets or sets text style.</summary>
        TextStyleOption textStyle { get; set; }
    }

    /// <summary>Implements legend options of ActiveReports chart.</summary>
    /// <exclude/>
    internal interface ILegendOptions : IChartOption, IPositionedItem
    {
        /// <summary>Gets or sets legend type.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.LegendType> type { get; set; }
        /// <summary>Gets or sets orientation.</summary>
        System.Nullable<GrapeCity.DataVisualization.Chart.Orientation> orientation { get; set; }
        /// <summary>Gets or sets title of the legend.</summary>
        string title { get; set; }
        /// <summary>Gets or sets title position.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.Position> titlePosition { get; set; }
        /// <summary>Gets or sets style.</summary>
        LegendStyleOption style { get; set; }
        /// <summary>Gets or sets text style.</summary>
        TextStyleOption textStyle { get; set; }
        /// <summary>Gets or sets title style.</summary>
        TextStyleOption titleStyle { get; set; }
        /// <summary>Gets or sets hover style.</summary>
        TextStyleOption hoverStyle { get; set; }
        /// <summary>Gets or sets ranges.</summary>
        System.Collections.Generic.List<ILegendRange> ranges { get; set; }
        /// <summary>Gets or sets gradient.</summary>
        IGradient gradient { get; set; }
        /// <summary>Gets or sets padding.</summary>
        PaddingOption padding { get; set; }
        /// <summary>Gets or sets item padding.</summary>
        PaddingOption itemPadding { get; set; }
        /// <summary>Gets or sets space between items.</summary>
        ValueOption itemSpace { get; set; }
        /// <summary>Gets or sets width.</summary>
        ValueOption width { get; set; }
        /// <summary>Gets or sets height.</summary>
        ValueOption height { get; set; }
        /// <summary>Gets or sets maximum width.</summary>
        ValueOption maxWidth { get; set; }
        /// <summary>Gets or sets maximum height.</summary>
        ValueOption maxHeight { get; set; }
        /// <summary>Gets or sets sort order.</summary>
        GrapeCity.DataVisualization.Options.SortOrder sortOrder { get; set; }
        /// <summary>Gets or sets items.</summary>
        System.Collections.Generic.List<ILegendItem2> items { get; set; }
        /// <summary>Gets or sets template.</summary>
        string template { get; set; }
        /// <summary>Gets or sets horizontal alignment.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.HAlign> hAlign { get; set; }
        /// <summary>Gets or sets vertical alignment.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.VAlign> vAlign { get; set; }
        /// <summary>Gets or sets label position.</summary>
        System.Nullable<GrapeCity.DataVisualization.Options.Position> labelPosition { get; set; }
        /// <summary>Gets or sets merged items.</summary>
        System.Collections.Generic.List<LegendItem6> merge { get; set; }
        /// <summary>Gets or sets margin.</summary>
        MarginOption margin { get; set; }
        /// <summary>Gets or sets plugins.</summary>
        System.Collections.Generic.List<IPlugin> plugins { get; set; }
    }

    /// <summary>Implements range of legend of ActiveReports chart.</summary>
    /// <exclude/>
    internal interface ILegendRange : IChartOption
    {
        /// <summary>Gets or sets title of the range.</summary>
        string title { get; set; }

        /// <summary>
        /// Gets or sets optional upper bound of the range.
        /// </summary>
        System.Nullable<double> Offset { get; set; }
    }
}
