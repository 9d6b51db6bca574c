/*
 * Defines the XML serializer for a chart plot's Config element, mapping each PlotConfig property
 * to a child element with its own coder and fallback value. Nested objects reuse other
 * serializers: LineStyleSerializers, BarSettingsSerializer, and the overlay, pointer and custom
 * label serializers. A trailing predicate on some properties keeps default bar line styles, empty
 * bar settings and empty collections out of the output.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
	using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
	using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
	using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;

	internal static class PlotConfigSerializers
	{
		/// <summary>
		/// Shared by the Config element and the nested BarLineStyle serializer, so both are written
		/// in one namespace.
		/// </summary>
		private const string Namespace = "http://cdn.reporting.example/ActiveReports/reporting/ReportItems/Chart";

		/// <summary>
		/// Built once when the class is initialized and reused for every PlotConfig. The scalar
		/// fallbacks describe a plain Cartesian clustered plot: clipping on, offset 0, gaps for
		/// nulls, start angle 0, and a full 360-degree sweep with inner radius 0. For example, a
		/// PlotConfig with zero Pointers writes no Pointers element.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilderExtensions.BuildXmlSerializer(
			SerializerBuilder.Type<PlotConfig>("Config", Namespace).Prop("OverlappingLabels", x => x.OverlappingLabels,
				Coders.Default(Coders.Enum<OverlappingLabels>(), OverlappingLabels.Auto))
			.Prop("BarLines", x => x.BarLines, Coders.Bool(false))
			.Prop("BarLineStyle", x => x.BarLineStyle, LineStyleSerializers.CreateBarLineStyle("BarLineStyle", Namespace), a => StyleChecks.IsBarLineDefault(a))
			.Prop("Bar", x => x.Bar, BarSettingsSerializer.Instance, a => StyleChecks.IsBarSettingsEmpty(a))
			.Prop("ClippingMode", x => x.ClippingMode, Coders.Default(Coders.Enum<ClippingMode>(), ClippingMode.Clip))
			.Prop("Offset", x => x.Offset, Coders.Default(ValueCoders.Double, 0d))
			.Prop("ShowNulls", x => x.ShowNulls, Coders.Default(Coders.Enum<ShowNulls>(), ShowNulls.Gaps))
			.Prop("AxisMode", x => x.AxisMode, Coders.Default(Coders.Enum<AxisMode>(), AxisMode.Cartesian))
			.Prop("StartAngle", x => x.StartAngle, Coders.IntDefZero)
			.Prop("Sweep", x => x.Sweep, Coders.Default(Coders.Int, 360))
			.Prop("InnerRadius", x => x.InnerRadius, Coders.Default(ValueCoders.Double, 0d))
			.Prop("SwapAxes", x => x.SwapAxes, Coders.Bool(false))
			.Prop("LineAspect", x => x.LineAspect, Coders.Default(Coders.Enum<LineAspect>(), LineAspect.Default))
			.Prop("Overlays", x => x.Overlays, SerializerBuilder.Collection<Overlay>(OverlaySerializer.Instance), a => a.Count == 0)
			.Prop("Pointers", x => x.Pointers, SerializerBuilder.Collection<Pointer>(PointerSerializer.Instance), a => a.Count == 0)
			.Prop("CustomLabels", x => x.CustomLabels, SerializerBuilder.Collection<CustomLabel>(CustomLabelSerializer.Instance), a => a.Count == 0)
			.Prop("SeriesArrangement", x => x.SeriesArrangement, Coders.Default(Coders.Enum<Arrangement>(), Arrangement.Cluster))
			);
	}
}
