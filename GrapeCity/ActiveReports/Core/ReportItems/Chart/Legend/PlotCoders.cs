/*
 * Builds static JSON coders for a chart plot model with a fluent builder, where each chain pairs
 * property selectors with value coders through Prop and turns the result into a JsonCoder with
 * End. Private coders for the nested parts (labels, tooltips, values, markers, data series,
 * groupings, legend series and plot config) are composed into the public Instance coder for Plot.
 * LegendRangeCoder is the only other public one. Static field initializers run in textual order,
 * so every coder must be declared above any coder that uses it; otherwise the referenced field is
 * still null when it is passed to the builder.
 */
using System;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Json;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Every field is static and is built once during type initialization, so one coder object is
    /// shared by all callers.
    /// </summary>
    internal static class PlotCoders
    {
        /// <summary>
        /// Declared first because SizeLegendSeriesCoder uses it for RangeOptions; To is given a
        /// default of 0 and Title uses the null-defaulting string coder.
        /// </summary>
        public static JsonCoder<LegendRangeOption> LegendRangeCoder
            = new JsonObjectCoderBuilder<LegendRangeOption>()
            .Prop(x => x.To, JsonCoders.Default(JsonCoders.Double, 0))
            .Prop(x => x.Title, JsonCoders.StringDefNull)
            .End();

        /// <summary>
        /// ConnectingLineStyle passes StyleChecks.IsConnectingLineDefault as the third Prop
        /// argument, while Value passes a plain null test; both enum positions are given Auto as
        /// their default.
        /// </summary>
        private static JsonCoder<DataLabel> DataLabelCoder
            = new JsonObjectCoderBuilder<DataLabel>()
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.ConnectingLineStyle, JsonCoders.Optional(LineCoders.LabelConnectingLineCoder), StyleChecks.IsConnectingLineDefault)
            .Prop(x => x.LinePosition, JsonCoders.Default(JsonCoders.Enum<LinePosition>(), LinePosition.Auto))
            .Prop(x => x.TextPosition, JsonCoders.Default(JsonCoders.Enum<TextPosition>(), TextPosition.Auto))
            .Prop(x => x.Offset, JsonCoders.Default(JsonCoders.Double, 0))
            .Prop(x => x.Value, JsonReportCoders.ExpressionDefEmpty, x => x==null)
            .End();

        /// <summary>
        /// Both properties are expressions with the same empty-default coder and null predicate;
        /// DataSeriesCoder later tests the pair as a unit.
        /// </summary>
        private static JsonCoder<DataToolTip> DataToolTipCoder
            = new JsonObjectCoderBuilder<DataToolTip>()
            .Prop(x => x.Value, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .Prop(x => x.Format, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .End();

        /// <summary>
        /// Needed above DataSeriesCoder, which wraps it for each element of the Values collection.
        /// </summary>
        private static JsonCoder<DataValue> DataValueCoder
            = new JsonObjectCoderBuilder<DataValue>()
            .Prop(x => x.Caption, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .Prop(x => x.Value, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .End();

        /// <summary>
        /// Both opacities default to 1.0 rather than 0, and Size is given a default of 10, so a
        /// marker built with those values matches the declared defaults.
        /// </summary>
        private static JsonCoder<Marker> MarkerCoder
            = new JsonObjectCoderBuilder<Marker>()
            .Prop(x => x.Opacity, JsonCoders.Default(JsonCoders.Double, 1.0))
            .Prop(x => x.BorderOpacity, JsonCoders.Default(JsonCoders.Double, 1.0))
            .Prop(x => x.Shape, JsonCoders.Default(JsonCoders.Enum<MarkerShape>(), MarkerShape.Auto))
            .Prop(x => x.Size, JsonCoders.Default(JsonCoders.Int, 10))
            .Prop(x => x.Visible, JsonCoders.BoolDefFalse)
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .End();

        /// <summary>
        /// Values elements go through NullAsUndefined around a Default whose reference value is a
        /// new DataValue, and the same wrapping is used for overlays, pointers and custom labels in
        /// PlotConfigCoder. The ToolTip predicate is true only when both Value and Format are null
        /// or empty. DataElementOutput is given NoOutput as its default here, while the Plot coder
        /// below uses Output, so the two must not be merged. Style uses StyleCoders.Instance,
        /// unlike the StyleCoders2.Instance used elsewhere in this class.
        /// </summary>
        private static JsonCoder<DataSeries> DataSeriesCoder
            = new JsonObjectCoderBuilder<DataSeries>()
            .Prop(x => x.Name, JsonCoders.StringDefEmpty, x => x == null)
            .Prop(x => x.Values, JsonCoders.CollectionDefEmpty<DataValue, DataValueCollection>(
                JsonCoders.NullAsUndefined(JsonCoders.Default(DataValueCoder, new DataValue()))))
            .Prop(x => x.Label, JsonCoders.Optional(DataLabelCoder))
            .Prop(x => x.ToolTip, JsonCoders.Optional(DataToolTipCoder), x => x.Value.IsNullOrEmpty() && x.Format.IsNullOrEmpty())
            .Prop(x => x.Marker, JsonCoders.Optional(MarkerCoder))
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders.Instance))
            .Prop(x => x.Action, JsonCoders.Default(JsonReportCoders.ActionCoder, new PageReportModel.Action()), StyleChecks.SkipAction)
            .Prop(x => x.Opacity, JsonCoders.Default(JsonCoders.Double, 1.0))
            .Prop(x => x.DataElementName, JsonCoders.StringDefEmpty)
            .Prop(x => x.DataElementOutput, JsonCoders.Default(JsonCoders.Enum<PageReportModel.DataElementOutput>(), PageReportModel.DataElementOutput.NoOutput))
            .End();

        /// <summary>
        /// Sorting elements use SortByCoder directly, without the NullAsUndefined wrapping applied
        /// to data values.
        /// </summary>
        private static JsonCoder<SeriesGrouping> SeriesGroupingCoder
            = new JsonObjectCoderBuilder<SeriesGrouping>()
            .Prop(x => x.Grouping, JsonCoders.Optional(JsonReportCoders.GroupingCoder))
            .Prop(x => x.Sorting, JsonCoders.CollectionDefEmpty<PageReportModel.SortBy, PageReportModel.SortByCollection>(JsonReportCoders.SortByCoder))
            .End();

        /// <summary>
        /// Same two properties as SeriesGroupingCoder, plus a Label expression; a change to the
        /// shared pair should be made in both.
        /// </summary>
        private static JsonCoder<CategoryGrouping> CategoryGroupingCoder
            = new JsonObjectCoderBuilder<CategoryGrouping>()
            .Prop(x => x.Grouping, JsonCoders.Optional(JsonReportCoders.GroupingCoder))
            .Prop(x => x.Sorting, JsonCoders.CollectionDefEmpty<PageReportModel.SortBy, PageReportModel.SortByCollection>(JsonReportCoders.SortByCoder))
            .Prop(x => x.Label, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .End();

        /// <summary>
        /// The three legend series coders share their first eleven properties, with the same
        /// defaults: Vertical orientation, Right position, null max sizes and Mode None. This one
        /// also carries IconColor and RangeOptions, whose elements use LegendRangeCoder. A change
        /// to a shared property has to be repeated in all three coders.
        /// </summary>
        private static JsonCoder<SizeLegendSeries> SizeLegendSeriesCoder
            = new JsonObjectCoderBuilder<SizeLegendSeries>()
            .Prop(x => x.Action, JsonCoders.Default(JsonReportCoders.ActionCoder, new PageReportModel.Action()), StyleChecks.SkipAction)
            .Prop(x => x.Field, JsonReportCoders.ExpressionDefEmpty, y => y == null)
            .Prop(x => x.Hidden, JsonCoders.BoolDefFalse)
            .Prop(x => x.MaxHeight, JsonCoders.Default(JsonCoders.NullableDouble, default(double?)))
            .Prop(x => x.MaxWidth, JsonCoders.Default(JsonCoders.NullableDouble, default(double?)))
            .Prop(x => x.Orientation, JsonCoders.Default(JsonCoders.Enum<Orientation>(), Orientation.Vertical))
            .Prop(x => x.Position, JsonCoders.Default(JsonCoders.Enum<Position>(), Position.Right))
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.TextStyle, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.Title, JsonReportCoders.ExpressionDefEmpty, y => y == null)
            .Prop(x => x.TitleStyle, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.IconColor, JsonReportCoders.ExpressionDefEmpty, y => y == null)
            .Prop(x => x.RangeOptions, JsonCoders.CollectionDefEmpty<LegendRangeOption, System.Collections.ObjectModel.Collection<LegendRangeOption>>(LegendRangeCoder))
            .Prop(x => x.Mode, JsonCoders.Default(JsonCoders.Enum<LegendMode>(), LegendMode.None))
            .End();

        /// <summary>
        /// Matches SizeLegendSeriesCoder except that it has no RangeOptions; it keeps IconColor.
        /// </summary>
        private static JsonCoder<ShapeLegendSeries> ShapeLegendSeriesCoder
            = new JsonObjectCoderBuilder<ShapeLegendSeries>()
            .Prop(x => x.Action, JsonCoders.Default(JsonReportCoders.ActionCoder, new PageReportModel.Action()), StyleChecks.SkipAction)
            .Prop(x => x.Field, JsonReportCoders.ExpressionDefEmpty, y => y == null)
            .Prop(x => x.Hidden, JsonCoders.BoolDefFalse)
            .Prop(x => x.MaxHeight, JsonCoders.Default(JsonCoders.NullableDouble, default(double?)))
            .Prop(x => x.MaxWidth, JsonCoders.Default(JsonCoders.NullableDouble, default(double?)))
            .Prop(x => x.Orientation, JsonCoders.Default(JsonCoders.Enum<Orientation>(), Orientation.Vertical))
            .Prop(x => x.Position, JsonCoders.Default(JsonCoders.Enum<Position>(), Position.Right))
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.TextStyle, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.Title, JsonReportCoders.ExpressionDefEmpty, y => y == null)
            .Prop(x => x.TitleStyle, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.IconColor, JsonReportCoders.ExpressionDefEmpty, y => y == null)
            .Prop(x => x.Mode, JsonCoders.Default(JsonCoders.Enum<LegendMode>(), LegendMode.None))
            .End();

        /// <summary>
        /// Has neither IconColor nor RangeOptions; it has only the eleven shared legend properties
        /// plus Mode.
        /// </summary>
        private static JsonCoder<ColorLegendSeries> ColorLegendSeriesCoder
            = new JsonObjectCoderBuilder<ColorLegendSeries>()
            .Prop(x => x.Action, JsonCoders.Default(JsonReportCoders.ActionCoder, new PageReportModel.Action()), StyleChecks.SkipAction)
            .Prop(x => x.Field, JsonReportCoders.ExpressionDefEmpty, y => y == null)
            .Prop(x => x.Hidden, JsonCoders.BoolDefFalse)
            .Prop(x => x.MaxHeight, JsonCoders.Default(JsonCoders.NullableDouble, default(double?)))
            .Prop(x => x.MaxWidth, JsonCoders.Default(JsonCoders.NullableDouble, default(double?)))
            .Prop(x => x.Orientation, JsonCoders.Default(JsonCoders.Enum<Orientation>(), Orientation.Vertical))
            .Prop(x => x.Position, JsonCoders.Default(JsonCoders.Enum<Position>(), Position.Right))
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.TextStyle, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.Title, JsonReportCoders.ExpressionDefEmpty, y => y == null)
            .Prop(x => x.TitleStyle, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.Mode, JsonCoders.Default(JsonCoders.Enum<LegendMode>(), LegendMode.None))
            .End();

        /// <summary>
        /// Polar-related values are given full-circle defaults: StartAngle 0, Sweep 360 and
        /// InnerRadius 0. Bar passes a lambda around StyleChecks.IsBarSettingsEmpty as its
        /// predicate, and BarLineStyle passes StyleChecks.IsBarLineDefault. Overlays, Pointers and
        /// CustomLabels each compare elements against a freshly constructed instance of their type.
        /// ShowNulls defaults to Gaps, ClippingMode to Clip and SeriesArrangement to Cluster.
        /// </summary>
        private static JsonCoder<PlotConfig> PlotConfigCoder
            = new JsonObjectCoderBuilder<PlotConfig>()
            .Prop(x => x.OverlappingLabels, JsonCoders.Default(JsonCoders.Enum<OverlappingLabels>(), OverlappingLabels.Auto))
            .Prop(x => x.BarLines, JsonCoders.BoolDefFalse)
            .Prop(x => x.BarLineStyle, JsonCoders.Optional(LineCoders.BarLineStyleCoder), StyleChecks.IsBarLineDefault)
            .Prop(x => x.Bar, JsonCoders.Optional(BarSettingsCoders.Instance), x => StyleChecks.IsBarSettingsEmpty(x))
            .Prop(x => x.ClippingMode, JsonCoders.Default(JsonCoders.Enum<ClippingMode>(), ClippingMode.Clip))
            .Prop(x => x.Offset, JsonCoders.Default(JsonCoders.Double, 0))
            .Prop(x => x.ShowNulls, JsonCoders.Default(JsonCoders.Enum<ShowNulls>(), ShowNulls.Gaps))
            .Prop(x => x.AxisMode, JsonCoders.Default(JsonCoders.Enum<AxisMode>(), AxisMode.Cartesian))
            .Prop(x => x.StartAngle, JsonCoders.IntDefZero)
            .Prop(x => x.Sweep, JsonCoders.Default(JsonCoders.Int, 360))
            .Prop(x => x.InnerRadius, JsonCoders.Default(JsonCoders.Double, 0))
            .Prop(x => x.SwapAxes, JsonCoders.BoolDefFalse)
            .Prop(x => x.LineAspect, JsonCoders.Default(JsonCoders.Enum<LineAspect>(), LineAspect.Default))
            .Prop(x => x.Overlays, JsonCoders.CollectionDefEmpty<Overlay, System.Collections.ObjectModel.Collection<Overlay>>(JsonCoders.NullAsUndefined(JsonCoders.Default(OverlayCoders.Instance, new Overlay()))))
            .Prop(x => x.Pointers, JsonCoders.CollectionDefEmpty<Pointer, System.Collections.ObjectModel.Collection<Pointer>>(JsonCoders.NullAsUndefined(JsonCoders.Default(PointerCoders.Instance, new Pointer()))))
            .Prop(x => x.CustomLabels, JsonCoders.CollectionDefEmpty<CustomLabel, System.Collections.ObjectModel.Collection<CustomLabel>>(JsonCoders.NullAsUndefined(JsonCoders.Default(CustomLabelCoders.Instance, new CustomLabel()))))
            .Prop(x => x.SeriesArrangement, JsonCoders.Default(JsonCoders.Enum<Arrangement>(), Arrangement.Cluster))
            .End();

        /// <summary>
        /// Declared last because it references the config, grouping, data series and all three
        /// legend series coders. Type is the only property given an explicit name, PlotType, and
        /// its default is Column. DataElementOutput defaults to Output here, unlike NoOutput in
        /// DataSeriesCoder.
        /// </summary>
        public static JsonCoder<Plot> Instance 
            = new JsonObjectCoderBuilder<Plot>()
            .Prop(x => x.Name, JsonCoders.StringDefEmpty)
            .Prop("PlotType", x => x.Type, JsonCoders.Default(JsonCoders.Enum<PlotType>(), PlotType.Column))
            .Prop(x => x.DataCollectionName, JsonCoders.StringDefEmpty)
            .Prop(x => x.DataElementName, JsonCoders.StringDefEmpty)
            .Prop(x => x.DataElementOutput, JsonCoders.Default(JsonCoders.Enum<PageReportModel.DataElementOutput>(), PageReportModel.DataElementOutput.Output))
            .Prop(x => x.Config, JsonCoders.Optional(PlotConfigCoder))
            .Prop(x => x.SeriesGroupings, JsonCoders.CollectionDefEmpty<SeriesGrouping, SeriesGroupingCollection>(SeriesGroupingCoder))
            .Prop(x => x.CategoryGroupings, JsonCoders.CollectionDefEmpty<CategoryGrouping, CategoryGroupingCollection>(CategoryGroupingCoder))
            .Prop(x => x.DataSeries, JsonCoders.CollectionDefEmpty<DataSeries, DataSeriesCollection>(DataSeriesCoder))
            .Prop(x => x.ColorSeries, JsonCoders.Optional(ColorLegendSeriesCoder))
            .Prop(x => x.SizeSeries, JsonCoders.Optional(SizeLegendSeriesCoder))
            .Prop(x => x.ShapeSeries, JsonCoders.Optional(ShapeLegendSeriesCoder))
            .End();
    }
}
