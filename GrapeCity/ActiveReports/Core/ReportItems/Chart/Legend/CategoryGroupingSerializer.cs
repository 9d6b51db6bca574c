/*
 * Builds the XML serializer for CategoryGrouping, written as a CategoryGrouping element in the
 * chart namespace with Grouping, Sorting and Label properties. It matches SeriesGroupingSerializer
 * except for the added Label.
 */
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Rdl.Extensibility.XML;
using PageReportModel = GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class CategoryGroupingSerializer
	{
		/// <summary>
		/// Sorting is a collection of SortBy items, and its lambda is true when the collection has
		/// zero entries. Label is coded as an expression whose default is the empty string.
		/// </summary>
		internal static IXmlItemSerializer Instance =
			SerializerBuilderExtensions.BuildXmlSerializer(
				SerializerBuilder.Type<CategoryGrouping>("CategoryGrouping", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart")
					.Prop("Grouping", x => x.Grouping, GroupingSerializer.Create("http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart"))
					.Prop("Sorting", x => x.Sorting, SerializerBuilder.Collection(SortBySerializer.Create("http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart")), c => c.Count == 0)
				.Prop("Label", x => x.Label, ExpressionCoder.Expression.Default.EmptyString));
	}
}
