/*
 * Assembles the serializer for a chart DataSeries, written as a SeriesItem element, by combining
 * the other serializers in this folder. DataValueSerializer handles each entry of Values,
 * DataLabelSerializer handles Label, DataToolTipSerializer handles ToolTip, and MarkerSerializer
 * handles Marker. Style and Action come from shared builders.
 */
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Rdl.Extensibility.XML;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class DataSeriesSerializer
    {
        /// <summary>
        /// The lambdas after some serializers are conditions on the value. They hold when Values is
        /// empty, when ToolTip has both Value and Format null or empty, or when
        /// StyleChecks.SkipAction accepts the Action. Opacity defaults to 1.0 and DataElementOutput
        /// to Output.
        /// </summary>
        internal static IXmlItemSerializer Instance = SerializerBuilderExtensions.BuildXmlSerializer(
           SerializerBuilder.Type<DataSeries>("SeriesItem", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart")
           .Prop("Name", x => x.Name, Coders.StringDefEmpty)
           .Prop("Values", x => x.Values, SerializerBuilder.Collection(DataValueSerializer.Instance), c => c.Count == 0)
           .Prop("Label", x => x.Label, DataLabelSerializer.Instance)
           .Prop("ToolTip", x => x.ToolTip, DataToolTipSerializer.Instance, c => c.Value.IsNullOrEmpty() && c.Format.IsNullOrEmpty())
           .Prop("Marker", x => x.Marker, MarkerSerializer.Instance)
           .Prop("Style", x => x.Style, PlotSeriesStyleBuilders.CreatePlotDataSeriesStyle("Style", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart"))
           .Prop("Action", x => x.Action, ActionSerializer.Create("http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart"), c => StyleChecks.SkipAction(c))
           .Prop("Opacity", x => x.Opacity, Coders.Default(ValueCoders.Double, 1.0d))
           .Prop("DataElementName", x => x.DataElementName, Coders.String("DataPoint"))
           .Prop("DataElementOutput", x => x.DataElementOutput, Coders.Default(Coders.Enum<PageReportModel.DataElementOutput>(), PageReportModel.DataElementOutput.Output))
           );
    }
}
