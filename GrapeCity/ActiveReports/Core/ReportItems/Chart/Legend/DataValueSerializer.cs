/*
 * Maps a single DataValue to a DataValue element with Value and Caption expressions, both
 * defaulting to the empty string.
 */
using System;
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class DataValueSerializer
	{
		/// <summary>
		/// DataSeriesSerializer wraps this Instance in SerializerBuilder.Collection to handle each
		/// entry of a series' Values list.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<DataValue>("DataValue", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart")
			.Prop("Value", x => x.Value, ExpressionCoder.Expression.Default.EmptyString)
			.Prop("Caption", x => x.Caption, ExpressionCoder.Expression.Default.EmptyString)
		);
	}
}
