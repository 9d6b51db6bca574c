/*
 * Maps a series Marker to a Marker element in the chart namespace, and DataSeriesSerializer uses
 * this Instance for its Marker property. Each scalar property is paired with a default value
 * through Coders.Default.
 */
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class MarkerSerializer
	{
		/// <summary>
		/// The defaults are 1.0 for Opacity and BorderOpacity, Auto for Shape, 10 for Size and
		/// false for Visible. Style is the only property given both a default test and a default
		/// value.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<Marker>("Marker", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart")
			.Prop("Opacity", x => x.Opacity, Coders.Default(ValueCoders.Double, 1.0d))
			.Prop("BorderOpacity", x => x.BorderOpacity, Coders.Default(ValueCoders.Double, 1.0d))
			.Prop("Shape", x => x.Shape, Coders.Default(Coders.Enum<MarkerShape>(), MarkerShape.Auto))
			.Prop("Size", x => x.Size, Coders.Default(Coders.Int, 10))
			.Prop("Visible", x => x.Visible, Coders.Default(Coders.Bool(), false))

			.Prop("Style", x => x.Style, StyleSerializers2.Create("Style", "http://cdn.grapecity.com/ActiveReports/reporting/ReportItems/Chart"), c => StyleSerializers2.IsDefault(c), StyleSerializers2.Default)
			);
	}
}
