/*
 * Declares JSON coders for chart overlays, line settings and series styles, each built once in a
 * static field by a JsonObjectCoderBuilder chain that maps one property per Prop call and finishes
 * with End. Most properties are wrapped in JsonCoders.Default with a fixed value, so each chain
 * also records a default for that property. Some Prop calls take a third argument, a predicate
 * over the property value such as a null check or an empty-or-inherited check. StyleCoders nests
 * its border coder inside its style coder, while the overlay coder uses the separate StyleCoders2
 * coder for Style.
 */
using System.Linq.Expressions;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Json;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class OverlayCoders
	{
		/// <summary>
		/// Type is the only property given an explicit JSON name, OverlayType; the other properties
		/// use the names taken from their lambdas. Value is the only property here given a
		/// predicate, x == null. Intercept defaults to null through the nullable double coder
		/// rather than to a number.
		/// </summary>
		public static JsonCoder<Overlay> Instance =
			new JsonObjectCoderBuilder<Overlay>()
				.Prop(x => x.Name, JsonCoders.StringDefEmpty)
				.Prop("OverlayType", x => x.Type, JsonCoders.Default(JsonCoders.Enum<OverlayType>(), OverlayType.ReferenceLine))
				.Prop(x => x.Display, JsonCoders.Default(JsonCoders.Enum<DisplayType>(), DisplayType.Front))
				.Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
				.Prop(x => x.Field, JsonCoders.StringDefNull)
				.Prop(x => x.Value, JsonReportCoders.ExpressionDefEmpty, x => x == null)
				.Prop(x => x.AggregateType, JsonCoders.Default(JsonCoders.Enum<ReferenceLineAggregateType>(), ReferenceLineAggregateType.Average))
				.Prop(x => x.DetailLevel, JsonCoders.Default(JsonCoders.Enum<DetailLevel>(), DetailLevel.Total))
				.Prop(x => x.LegendLabel, JsonReportCoders.ExpressionDefEmpty)
				.Prop(x => x.Axis, JsonCoders.Default(JsonCoders.Enum<AxisType>(), AxisType.Y))
				.Prop(x => x.Start, JsonCoders.Default(JsonCoders.Double, 0))
				.Prop(x => x.End, JsonCoders.Default(JsonCoders.Double, 0))
				.Prop(x => x.Order, JsonCoders.Default(JsonCoders.Int, 2))
				.Prop(x => x.Period, JsonCoders.Default(JsonCoders.Int, 2))
				.Prop(x => x.ForwardForecastPeriod, JsonCoders.Default(JsonCoders.Int, 0))
				.Prop(x => x.BackwardForecastPeriod, JsonCoders.Default(JsonCoders.Int, 0))
				.Prop(x => x.Intercept, JsonCoders.Default<double?>(JsonCoders.NullableDouble, null))
				.End();

	}

	internal static class LineCoders
	{
		/// <summary>
		/// Has the same three properties as BarLineStyleCoder and differs only in the Style
		/// default, which is None here and Solid there.
		/// </summary>
		public static readonly JsonCoder<Line> LabelConnectingLineCoder =
			new JsonObjectCoderBuilder<Line>()
				.Prop(x => x.Style, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)"None"), x => x.IsEmptyString || x.IsInheritedValue() )
				.Prop(x => x.Width, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)"1pt"), x => x.IsEmptyString || x.IsInheritedValue())
				.Prop(x => x.Color, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)"Black"), x => x.IsEmptyString || x.IsInheritedValue())
				.End();

		public static readonly JsonCoder<Line> BarLineStyleCoder =
			new JsonObjectCoderBuilder<Line>()
				.Prop(x => x.Style, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)"Solid"), x => x.IsEmptyString || x.IsInheritedValue() )
				.Prop(x => x.Width, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)"1pt"), x => x.IsEmptyString || x.IsInheritedValue())
				.Prop(x => x.Color, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)"Black"), x => x.IsEmptyString || x.IsInheritedValue())
				.End();

	}

	internal static class StyleCoders
	{
		/// <summary>
		/// Static initializers run in textual order, so these shared coders must stay above
		/// SeriesBorderDefaultCoder, and it must stay above Instance; if they were moved below,
		/// they would still be null when read.
		/// </summary>
		private static readonly JsonCoder<ExpressionInfo> _inheritedStyleCoder = JsonCoders.Default(JsonReportCoders.Expression, ExpressionInfo.FromString("Inherit"));
		private static readonly JsonCoder<ExpressionInfo> _borderStyleDefaultCoder = JsonCoders.Default(JsonReportCoders.Expression, ExpressionInfo.FromString( "None"));
		private static readonly JsonCoder<ExpressionInfo> _borderWidthDefaultCoder = JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)"1pt");
		/// <summary>
		/// Color's predicate checks only IsInheritedValue, while the Style and Width predicates
		/// also accept an empty string.
		/// </summary>
		private static readonly JsonCoder<Border> SeriesBorderDefaultCoder =
			new JsonObjectCoderBuilder<Border>()
				.Prop(x => x.Style, _borderStyleDefaultCoder, x => x.IsEmptyString || x.IsInheritedValue())
				.Prop(x => x.Width, _borderWidthDefaultCoder, x => x.IsEmptyString || x.IsInheritedValue())
				.Prop(x => x.Color, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)"Black"), x => x.IsInheritedValue())
				.End();

		/// <summary>
		/// BackgroundColor defaults to Inherit, and Border's predicate combines the two StyleChecks
		/// tests with OR.
		/// </summary>
		public static readonly JsonCoder<Style> Instance =
			new JsonObjectCoderBuilder<Style>()
				.Prop(x => x.BackgroundColor, _inheritedStyleCoder)
				.Prop(x => x.Border, JsonCoders.Optional(SeriesBorderDefaultCoder), x => StyleChecks.IsSeriesBorderNullOrEmpty(x) || StyleChecks.IsSeriesBorderDefault(x) )
				.End();
	}
}
