/*
 * Maps a chart report item and its plot area to JSON, so that System.Text.Json can read and write
 * charts through a converter typed for the ReportItem base class. A private plot-area coder
 * handles axes and style. The public converter starts from the shared report-item coder, tagged
 * with the element name. It then adds the chart's own properties with their defaults, and hands
 * headers, footers, plots, styles and filters to coders held by other static classes.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Json;
using GrapeCity.ActiveReports.PageReportModel;
using System.Text.Json.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class ChartCoders
    {
        /// <summary>
        /// Element name passed to the base report-item coder to tag chart entries.
        /// </summary>
        public const string ElementName = "chart";

        /// <summary>
        /// Must stay declared above Instance because static field initializers run in textual
        /// order; below it, JsonCoders.Optional would receive a null coder while Instance is built.
        /// </summary>
        private static JsonCoder<PlotArea> PlotAreaCoder = new JsonObjectCoderBuilder<PlotArea>()
            .Prop(x => x.Axes, JsonCoders.CollectionDefEmpty<Axis, System.Collections.ObjectModel.Collection<Axis>>(AxisCoders.Instance))
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .End();

        /// <summary>
        /// The converter is typed for ReportItem but built for Definition.Chart. NoRows is written
        /// under the name NoRowsMessage. Plots alone uses Collection rather than
        /// CollectionDefEmpty.
        /// </summary>
        public static readonly JsonConverter<ReportItem> Instance = JsonConverterBuilder.BuildConverter<ReportItem, Definition.Chart>(
            ReportItemBaseCoder.ReportItem<Definition.Chart>(JsonConverterBuilder.Type<Definition.Chart>(), ElementName)
            .Prop(x => x.DataElementOutput, JsonCoders.Default(JsonCoders.Enum<DataElementOutput>(), DataElementOutput.Auto))
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.CustomProperties, JsonCoders.CollectionDefEmpty<CustomPropertyDefinition, CustomPropertyDefinitionCollection>(JsonReportCoders.CustomPropertyDefinitionCoder))
            .Prop(x => x.Name, JsonCoders.StringDefEmpty)
            .Prop(x => x.DataSetParameters, JsonCoders.CollectionDefEmpty<Parameter, ParameterCollection>(JsonReportCoders.DataSetParameterCoder))
            .Prop(x => x.DataSetName, JsonCoders.StringDefEmpty)
            .Prop(x => x.Filters, JsonCoders.ListDefEmpty(JsonReportCoders.FilterCoder))
            .Prop(x => x.InteractiveFilters, JsonCoders.Default(JsonCoders.List(JsonReportCoders.InteractiveFilterCoder), new InteractiveFiltersCollection()))
            .Prop(x => x.NewSection, JsonCoders.BoolDefFalse)
            .Prop("NoRowsMessage", x => x.NoRows, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .Prop(x => x.PageName, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .Prop(x => x.AccessibleDescription, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .Prop(x => x.CustomPalette, JsonReportCoders.Expressions)
            .Prop(x => x.Footer, JsonCoders.Optional<HeaderFooter>(HeaderFooterCoders.Instance))
            .Prop(x => x.Header, JsonCoders.Optional<HeaderFooter>(HeaderFooterCoders.Instance))
            .Prop(x => x.KeepTogether, JsonCoders.BoolDefFalse)
            .Prop(x => x.LinkToChild, JsonCoders.StringDefEmpty)
            .Prop(x => x.NewPage, JsonCoders.Default(JsonCoders.Enum<StartNewPage>(), StartNewPage.None))
            .Prop(x => x.Palette, JsonCoders.Default(JsonCoders.Enum<ChartPalette>(), ChartPalette.Office))
            .Prop("PageBreak", x => x.PageBreak, JsonCoders.Default(JsonCoders.Enum<BreakLocation>(), BreakLocation.None))
            .Prop(x => x.PlotArea, JsonCoders.Optional(PlotAreaCoder))
            .Prop(x => x.Plots, JsonCoders.Collection<Plot, System.Collections.ObjectModel.Collection<Plot>>(PlotCoders.Instance)));
    }
}
