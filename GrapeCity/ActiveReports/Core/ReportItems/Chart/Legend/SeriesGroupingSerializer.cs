/*
 * Builds the XML serializer for SeriesGrouping, a SeriesGrouping element in the chart namespace
 * holding a Grouping and a Sorting list. It matches CategoryGroupingSerializer except that it has
 * no Label property.
 */
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Rdl.Extensibility.XML;
using PageReportModel = GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class SeriesGroupingSerializer
	{
		/// <summary>
		/// The Sorting lambda is true when the list has zero SortBy entries.
		/// </summary>
		internal static IXmlItemSerializer Instance =
			SerializerBuilderExtensions.BuildXmlSerializer(
				SerializerBuilder.Type<SeriesGrouping>("SeriesGrouping", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart")
					.Prop("Grouping", x => x.Grouping, GroupingSerializer.Create("http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart"))
					.Prop("Sorting", x => x.Sorting, SerializerBuilder.Collection(SortBySerializer.Create("http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart")), c => c.Count == 0));
	}
}
