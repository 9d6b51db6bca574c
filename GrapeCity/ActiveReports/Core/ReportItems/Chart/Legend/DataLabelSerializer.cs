/*
 * Maps a DataLabel to a Label element in the chart namespace, and DataSeriesSerializer reuses this
 * Instance for each series' Label property. Each scalar property pairs a coder with a default
 * value: Auto for both LinePosition and TextPosition, 0 for Offset, and the empty string for the
 * Value expression.
 */
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Rdl.Extensibility.XML;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class DataLabelSerializer
	{
		/// <summary>
		/// Style gets both a default test, StyleSerializers2.IsDefault, and
		/// StyleSerializers2.Default as a further argument. ConnectingLineStyle gets only a test,
		/// StyleChecks.IsConnectingLineDefault.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilderExtensions.BuildXmlSerializer(
			SerializerBuilder.Type<DataLabel>("Label", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart")
			.Prop("Style", x => x.Style, StyleSerializers2.Create("Style", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart"), c => StyleSerializers2.IsDefault(c), StyleSerializers2.Default)
			.Prop("ConnectingLineStyle", x => x.ConnectingLineStyle, LineStyleSerializers.CreateConnectingLineStyle("http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart"), c => StyleChecks.IsConnectingLineDefault(c))
			 .Prop("LinePosition", x => x.LinePosition, Coders.Default(Coders.Enum<LinePosition>(), LinePosition.Auto))
			 .Prop("TextPosition", x => x.TextPosition, Coders.Default(Coders.Enum<TextPosition>(), TextPosition.Auto))
			 .Prop("Offset", x => x.Offset, Coders.Default(ValueCoders.Double, 0d))
			 .Prop("Value", x => x.Value, ExpressionCoder.Expression.Default.EmptyString)
			);
	}
}
