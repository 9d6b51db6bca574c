/*
 * Maps a DataToolTip to a ToolTip element with two expression properties, Value and Format, each
 * defaulting to the empty string.
 */
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class DataToolTipSerializer
	{
		/// <summary>
		/// DataSeriesSerializer embeds this Instance and tests these same two properties for null
		/// or empty.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<DataToolTip>("ToolTip", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart")
			.Prop("Value", x => x.Value, ExpressionCoder.Expression.Default.EmptyString)
			.Prop("Format", x => x.Format, ExpressionCoder.Expression.Default.EmptyString)
		);
	}
}
