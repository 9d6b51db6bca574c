/*
 * Builds XML serializers for Line objects, each mapping Style, Width and Color as
 * expression-valued child elements. The two factory methods differ only in element name and Style
 * fallback: "None" for connecting lines, "Solid" for bar lines. Both use 1pt width and Black
 * color.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
	using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
	using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
	using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
	using GrapeCity.Enterprise.Data.Expressions;
	using GrapeCity.ActiveReports.PageReportModel;

	internal static class LineStyleSerializers
	{
		/// <summary>
		/// Connecting lines fall back to a "None" style, so a Config without this element shows no
		/// connector. Each property is left out on write when its expression is an empty string or
		/// an inherited value.
		/// </summary>
		public static IXmlItemSerializer CreateConnectingLineStyle(string ns)
			=> SerializerBuilderExtensions.BuildXmlSerializer(
				SerializerBuilder.Type<Line>("ConnectingLineStyle", ns)
					.Prop("Style", x => x.Style, Coders.SkipOnWriteIf(Coders.Default<ExpressionInfo>(ExpressionCoder.Expression, "None"), a => a.IsEmptyString || a.IsInheritedValue()))
					.Prop("Width", x => x.Width, Coders.SkipOnWriteIf(Coders.Default<ExpressionInfo>(ExpressionCoder.Expression, "1pt"), a => a.IsEmptyString || a.IsInheritedValue()))
					.Prop("Color", x => x.Color, Coders.SkipOnWriteIf(Coders.Default<ExpressionInfo>(ExpressionCoder.Expression, "Black"), a => a.IsEmptyString || a.IsInheritedValue()))
			);

		/// <summary>
		/// Bar lines fall back to a "Solid" style. PlotConfigSerializers also omits the whole
		/// BarLineStyle element when StyleChecks.IsBarLineDefault holds for it.
		/// </summary>
		public static IXmlItemSerializer CreateBarLineStyle(string tagName, string ns)
			=> SerializerBuilderExtensions.BuildXmlSerializer(
				SerializerBuilder.Type<Line>("BarLineStyle", ns)
					.Prop("Style", x => x.Style, Coders.SkipOnWriteIf(Coders.Default<ExpressionInfo>(ExpressionCoder.Expression, "Solid"), a => a.IsEmptyString || a.IsInheritedValue()))
					.Prop("Width", x => x.Width, Coders.SkipOnWriteIf(Coders.Default<ExpressionInfo>(ExpressionCoder.Expression, "1pt"), a => a.IsEmptyString || a.IsInheritedValue()))
					.Prop("Color", x => x.Color, Coders.SkipOnWriteIf(Coders.Default<ExpressionInfo>(ExpressionCoder.Expression, "Black"), a => a.IsEmptyString || a.IsInheritedValue()))
			);
	}
}
