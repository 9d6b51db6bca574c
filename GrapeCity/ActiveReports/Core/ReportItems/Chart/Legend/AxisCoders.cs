/*
 * Builds one shared JSON coder for chart axis definitions by registering each Axis property with a
 * value coder and, for most properties, a declared default value. The builder chain must close
 * with End() to produce the finished JsonCoder<Axis>. Every style sub-object (label, grid, tick,
 * title and line styles) reuses StyleCoders2.Instance wrapped in Optional, so axis styling is
 * encoded by the same coder used for styles elsewhere.
 */
using System;
using System.Collections.ObjectModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Json;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Holds only the axis coder; it has no other state or methods.
	/// </summary>
	internal static class AxisCoders
	{
		/// <summary>
		/// Four expression properties (Format, MajorTickSize, MinorTickSize, Title) use
		/// ExpressionDefEmpty with a null test as an extra argument. MajorUnit, Max, Min, MinorUnit
		/// and Origin instead use the plain Expression coder with a null default. Type is the only
		/// property given an explicit JSON name, "AxisType". The declared defaults are AxisLine and
		/// Labels true, LabelRowCount 1, MaxHeight and MaxWidth 1, LogBase 10, Scale Linear,
		/// Position Near and AxisType X. Plots is a string collection with an empty default.
		/// </summary>
		public static JsonCoder<Axis> Instance = new JsonObjectCoderBuilder<Axis>()
			.Prop(x => x.AxisLine, JsonCoders.Default(JsonCoders.Bool, true))
			.Prop(x => x.Format, JsonReportCoders.ExpressionDefEmpty, a => a == null)
			.Prop(x => x.LabelAngle, JsonCoders.IntDefZero)
			.Prop(x => x.LabelRowCount, JsonCoders.Default(JsonCoders.Int, 1))
			.Prop(x => x.Labels, JsonCoders.Default(JsonCoders.Bool, true))
			.Prop(x => x.LabelStyle, JsonCoders.Optional(StyleCoders2.Instance))
			.Prop(x => x.OverlappingLabels, JsonCoders.Default(JsonCoders.Enum<AxisOverlappingLabels>(), AxisOverlappingLabels.Auto))
			.Prop(x => x.MajorGrid, JsonCoders.BoolDefFalse)
			.Prop(x => x.MajorGridStyle, JsonCoders.Optional(StyleCoders2.Instance))
			.Prop(x => x.MajorTickSize, JsonReportCoders.ExpressionDefEmpty, a => a == null)
			.Prop(x => x.MajorTickStyle, JsonCoders.Optional(StyleCoders2.Instance))
			.Prop(x => x.MajorTicks, JsonCoders.Default(JsonCoders.Enum<TickMark>(), TickMark.None))
			.Prop(x => x.MajorUnit, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)null))
			.Prop(x => x.Max, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)null))
			.Prop(x => x.Min, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)null))
			.Prop(x => x.MinorGrid, JsonCoders.BoolDefFalse)
			.Prop(x => x.MinorGridStyle, JsonCoders.Optional(StyleCoders2.Instance))
			.Prop(x => x.MinorTickStyle, JsonCoders.Optional(StyleCoders2.Instance))
			.Prop(x => x.MinorTicks, JsonCoders.Default(JsonCoders.Enum<TickMark>(), TickMark.None))
			.Prop(x => x.MinorTickSize, JsonReportCoders.ExpressionDefEmpty, a => a == null)
			.Prop(x => x.MinorUnit, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)null))
			.Prop(x => x.Origin, JsonCoders.Default(JsonReportCoders.Expression, (ExpressionInfo)null))
			.Prop(x => x.Plots, JsonCoders.CollectionDefEmpty<string, Collection<string>>(JsonCoders.String))
			.Prop(x => x.Position, JsonCoders.Default(JsonCoders.Enum<AxisPosition>(), AxisPosition.Near))
			.Prop(x => x.Reversed, JsonCoders.BoolDefFalse)
			.Prop(x => x.Scale, JsonCoders.Default(JsonCoders.Enum<ValueScaleType>(), ValueScaleType.Linear))
			.Prop(x => x.Title, JsonReportCoders.ExpressionDefEmpty, a => a == null)
			.Prop(x => x.TitleStyle, JsonCoders.Optional(StyleCoders2.Instance))
			.Prop("AxisType", x => x.Type, JsonCoders.Default(JsonCoders.Enum<AxisType>(), AxisType.X))
			.Prop(x => x.DateMode, JsonCoders.Default(JsonCoders.Enum<AxisDateMode>(), AxisDateMode.Default))
			.Prop(x => x.MaxHeight, JsonCoders.Default(JsonCoders.NullableDouble, 1d))
			.Prop(x => x.MaxWidth, JsonCoders.Default(JsonCoders.NullableDouble, 1d))
			.Prop(x => x.Height, JsonCoders.Default(JsonCoders.NullableDouble, (double?)null))
			.Prop(x => x.Width, JsonCoders.Default(JsonCoders.NullableDouble, (double?)null))
			.Prop(x => x.LineStyle, JsonCoders.Optional(StyleCoders2.Instance))
			.Prop(x => x.LogBase, JsonCoders.Default(JsonCoders.Double, 10d))
			.Prop(x => x.LabelLayout, JsonCoders.Default(JsonCoders.Enum<LabelLayoutMode>(), LabelLayoutMode.None))
			.End();
	}
}
