/*
 * Builds the XML serializers that read and write a chart series configuration (SeriesConfig) and
 * the objects nested inside it. Each serializer maps one model type to a named element, and each
 * Prop call binds an XML name to a property and a coder, mostly wrapped in Default with a fallback
 * value such as Sweep 360, Opacity 1, SymbolSize 10 or Order and Period 2. The private serializers
 * for text, tooltip, rules, overlays, pointers and custom labels are used only as building blocks.
 * The internal Instance field composes all of them into the one serializer other code can reach.
 * Rules nest one level deeper, since RuleSerializer embeds RulePropertySerializer for each rule's
 * property list.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using Rdl.Persistence.Xml;
	using Rdl.Extensibility;
	using Rdl.Seralization.Common;
	using System.Linq.Expressions;
	using PageReportModel;
	using GrapeCity.ActiveReports.Rdl.Extensibility.XML;
	using static Rdl.Seralization.Common.Coders;
	using LengthCoder = Rdl.Seralization.Common.LengthCoder.Length;
	using ExpressionCoder = Rdl.Seralization.Common.ExpressionCoder.Expression;
	using ReportItems.Chart.Legacy.Definition;
	using GrapeCity.Enterprise.Data.Expressions;

	/// <summary>
	/// C# runs static field initializers in textual order, so every serializer must be declared
	/// above any serializer that uses it. RulePropertySerializer must come before RuleSerializer,
	/// and all the part serializers must come before Instance. If one were moved below its user,
	/// the user would receive null at initialization time. XML names do not always match property
	/// names: LegendText maps to LegendLabel, Visible under Symbols maps to the Symbols property,
	/// and the Style inside BarLineStyle maps to BarLineStyle. Renaming an XML name here changes
	/// the document format, not just the code. The lambda x =&gt; x is { Count: 0 } passed with
	/// each collection is true only for a non-null collection with no items; a null collection
	/// makes it false. Style coders vary by element: most use StyleSerializers2.ArNsInstance, while
	/// the series Style uses a plot data series style built for this namespace.
	/// </summary>
	internal class ChartConfigSerializers
	{
		/// <summary>
		/// Namespace given to every serializer in this class, so every element, from Config down to
		/// each RuleProperty, is read and written under this one namespace. Changing it changes the
		/// qualified names of all these elements together.
		/// </summary>
		const string ReportNs = "http://cdn.reports.example/ActiveReports/reporting/2023/08/reportdefinition";

		/// <summary>
		/// Serializer for the text configuration.
		/// </summary>
		static IXmlItemSerializer TextConfigSerializer = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<LabelOptions3>("Text", ReportNs, null)
			.Sub("ConnectingLine", t => t
				.Prop("Style", x => x.ConnectingLine, StyleSerializers2.ArNsInstance)
				.Prop("LinePosition", x => x.LinePosition, Default(Enum<LinePosition>(), LinePosition.Auto)))
			.Prop("Offset", x => x.Offset, Default(ValueCoders.Double, 0d))
			.Prop("OverlappingLabels", x => x.OverlappingLabels, Default(Enum<OverlappingLabels>(), OverlappingLabels.Auto))
			.Prop("TextPosition", x => x.TextPosition, Default(Enum<TextPosition>(), TextPosition.Auto))
			.Prop("Template", x => x.Template, StringDefEmpty)
			.Prop("Style", x => x.Style, StyleSerializers2.ArNsInstance));

		/// <summary>
		/// Serializer for the tooltip configuration.
		/// </summary>
		static IXmlItemSerializer TooltipConfigSerializer = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<TooltipOptions>("Tooltip", ReportNs, null)
			.Prop("Template", x => x.Template, StringDefEmpty));

		/// <summary>
		/// Serializer for the rule property configuration.
		/// </summary>
		static IXmlItemSerializer RulePropertySerializer = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<RuleProperty2>("RuleProperty", ReportNs, null)
			.Prop("TargetProperty", x => x.TargetProperty, Default(Enum<TargetProperty>(), TargetProperty.BackgroundColor))
			.Prop("Value", x => x.Value, (Coder<ExpressionInfo>)ExpressionCoder.Default.EmptyString));

		/// <summary>
		/// Serializer for the rule configuration.
		/// </summary>
		static IXmlItemSerializer RuleSerializer = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<ChartRule>("Rule", ReportNs, null)
			.Prop("Name", x => x.Name, StringDefEmpty)
			.Prop("Condition", x => x.Condition, (Coder<ExpressionInfo>)ExpressionCoder.Default.EmptyString)
			.Prop("RuleProperties", x => x.RuleProperties, SerializerBuilder.Collection<RuleProperty2>(RulePropertySerializer), x => x is { Count: 0 }));

		/// <summary>
		/// Serializer for the bar overlay configuration.
		/// </summary>
		static IXmlItemSerializer OverlaySerializer = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<OverlayDefinition2>("Overlay", ReportNs, null)
			.Prop("Name", x => x.Name, StringDefEmpty)
			.Prop("AggregateType", x => x.AggregateType, Default(Enum<ReferenceLineAggregateType>(), ReferenceLineAggregateType.Average))
			.Prop("Axis", x => x.Axis, Default(Enum<AxisType>(), AxisType.Y))
			.Prop("DetailLevel", x => x.DetailLevel, Default(Enum<DetailLevel>(), DetailLevel.Total))
			.Prop("Value", x => x.Value, Default(ValueCoders.ObjectToDouble, null))
			.Prop("LegendText", x => x.LegendLabel, String(null))
			.Prop("Type", x => x.Type, Default(Enum<OverlayType>(), OverlayType.ReferenceLine))
			.Prop("Display", x => x.Display, Default(Enum<DisplayType>(), DisplayType.Front))
			.Prop("Field", x => x.Field, StringDefEmpty)
			.Prop("Start", x => x.Start, Default(ValueCoders.Double, 0d))
			.Prop("End", x => x.End, Default(ValueCoders.Double, 0d))
			.Prop("Order", x => x.Order, Default(Int, 2))
			.Prop("Period", x => x.Period, Default(Int, 2))
			.Prop("Style", x => x.Style, StyleSerializers2.ArNsInstance)
			.Prop("ForwardForecastPeriod", x => x.ForwardForecastPeriod, Default(Int, 0))
			.Prop("BackwardForecastPeriod", x => x.BackwardForecastPeriod, Default(Int, 0))
			.Prop("Intercept", x => x.Intercept, ValueCoders.NullableDoubleDefNull));
		
		/// <summary>
		/// Serializer for the pointer (gauge needle pin) configuration.
		/// </summary>
		static IXmlItemSerializer PointerSerializer = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<GaugeNeedle>("Pointer", ReportNs, null)
			.Prop("End", x => x.End, (Coder<ExpressionInfo>)ExpressionCoder.Default.EmptyString)
			.Prop("Style", x => x.Style, StyleSerializers2.ArNsInstance)
			.Prop("NeedleWidth", x => x.NeedleWidth, LengthCoder.Default.Zero)
			.Prop("NeedlePinWidth", x => x.NeedlePinWidth, LengthCoder.Default.Zero));

		/// <summary>
		/// Serializer for the custom label configuration.
		/// </summary>
		static IXmlItemSerializer CustomLabelSerializer = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<GaugeLabel>("CustomLabel", ReportNs, null)
			.Prop("Style", x => x.Style, StyleSerializers2.ArNsInstance)
			.Prop("OffsetX", x => x.OffsetX, LengthCoder.Default.Zero)
			.Prop("OffsetY", x => x.OffsetY, LengthCoder.Default.Zero)
			.Prop("Text", x => x.Text, (Coder<ExpressionInfo>)ExpressionCoder.Default.EmptyString));

		/// <summary>
		/// Serializer for the chart configuration.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilderExtensions.BuildXmlSerializer(SerializerBuilder.Type<SeriesConfig>("Config", ReportNs, null)
			.Prop("Action", x => x.Action, ActionSerializer.Create(ReportNs))
			.Prop("Bar", x => x.Bar, BarNullDefaultSerializer.Instance)
			.Prop("BarLines", x => x.BarLines, Default(Bool(), false))
			.Sub("BarLineStyle", t => t
				.Prop("Style", x => x.BarLineStyle, StyleSerializers2.ArNsInstance))
			.Prop("ClippingMode", x => x.ClippingMode, Default(Enum<ClippingMode>(), ClippingMode.Clip))
			.Prop("Offset", x => x.Offset, Default(ValueCoders.Double, 0d))
			.Prop("ShowNulls", x => x.ShowNulls, Default(Enum<ShowNulls>(), ShowNulls.Gaps))
			.Prop("Radial", x => x.Radial, Default(Bool(), false))
			.Prop("AxisMode", x => x.AxisMode, Default(Enum<AxisMode>(), AxisMode.Cartesian))
			.Prop("StartAngle", x => x.StartAngle, IntDefZero)
			.Prop("Sweep", x => x.Sweep, Default(Int, 360))
			.Prop("InnerRadius", x => x.InnerRadius, Default(ValueCoders.Double, 0d))
			.Prop("SwapAxes", x => x.SwapAxes, Bool(false))
			.Sub("Symbols", t => t
				.Prop("Style", x => x.SymbolStyle, StyleSerializers2.ArNsInstance)
				.Prop("Visible", x => x.Symbols, Bool(false))
				.Prop("Shape", x => x.SymbolShape, Default(Enum<SymbolShape>(), SymbolShape.Auto)))
			.Prop("LineAspect", x => x.LineAspect, Default(Enum<LineAspect>(), LineAspect.Default))
			.Prop("Style", x => x.Style, StyleSerializers.CreatePlotDataSeriesStyle("Style", ReportNs))
			.Prop("Text", x => x.Text, TextConfigSerializer)
			.Prop("Tooltip", x => x.Tooltip, TooltipConfigSerializer)
			.Prop("Opacity", x => x.Opacity, Default(ValueCoders.Double, 1d))
			.Prop("SymbolOpacity", x => x.SymbolOpacity, Default(ValueCoders.Double, 1d))
			.Prop("SymbolSize", x => x.SymbolSize, Default(Int, 10))
			.Prop("UnpivotData", x => x.UnpivotData, Bool(false))
			.Prop("Rules", x => x.Rules, SerializerBuilder.Collection<ChartRule>(RuleSerializer), x => x is { Count: 0 })
			.Prop("Overlays", x => x.Overlays, SerializerBuilder.Collection<OverlayDefinition2>(OverlaySerializer), x => x is { Count: 0 })
			.Prop("Pointers", x => x.Pointers, SerializerBuilder.Collection<GaugeNeedle>(PointerSerializer), x => x is { Count: 0 })
			.Prop("CustomLabels", x => x.CustomLabels, SerializerBuilder.Collection<GaugeLabel>(CustomLabelSerializer), x => x is { Count: 0 }));
	}
}
