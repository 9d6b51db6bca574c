/*
 * Declares XML serializers that map chart model objects to report-definition elements and back.
 * Each one is built once in a static field from a fluent chain of property-to-coder mappings, with
 * a default value for each scalar. DvChartSerializer is the root for a ChartRegion and hands
 * nested parts to the other serializers here: PlotArea to PlotAreaSerializer, Legend to
 * LegendSerializer, and the plot area's legend collection to ChartLegendSerializer. Because each
 * field belongs to its own static class, a referenced serializer is initialized when it is first
 * read, not in the order the classes appear.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
    using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
    using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
    using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
    using GrapeCity.Enterprise.Data.Expressions;

    /// <summary>
    /// Writes a plot area as a PlotArea element holding its style, its axes and its legends.
    /// </summary>
    internal static class PlotAreaSerializer
	{
		/// <summary>
		/// Axes and Legends are collections, and each is given a predicate that tests for zero
		/// items. Legend items go through ChartLegendSerializer, not LegendSerializer, so they use
		/// the LegendOptions2 layout.
		/// </summary>
		public static IXmlItemSerializer Instance = SerializerBuilder.Type<PlotSettings>("PlotArea", SerializerBuilder.CurrentDefinitionXmlNSDef, null)
		.Prop(x => x.Style, StyleSerializers2.ArNsInstance)
		.Prop(x => x.Axes, SerializerBuilder.Collection<AxisSettings>(AxisSerializers.Instance), x => x.Count == 0)
		.Prop(x => x.Legends, SerializerBuilder.Collection<LegendOptions2>(ChartLegendSerializer.Instance), x => x.Count == 0)
		.BuildXmlSerializer();
	}

	/// <summary>
	/// Root serializer for the whole chart region, written as a DVChart element.
	/// </summary>
	internal static class DvChartSerializer
	{
		/// <summary>
		/// Unlike the other builders, this one passes the calling assembly's version string as the
		/// third argument rather than null. Name is the only attribute; every other member maps to
		/// a child element with its own default. Examples are Palette, which defaults to Office,
		/// and LayerName, which defaults to "default". CustomPalette is a list of expressions, each
		/// written under the name Color.
		/// </summary>
		public static readonly IXmlItemSerializer Instance = SerializerBuilder.Type<ChartRegion>("DVChart", SerializerBuilder.CurrentDefinitionXmlNSDef, System.Reflection.Assembly.GetCallingAssembly().GetName().Version.ToString())
		.Prop(x => x.Left, LengthCoder.Length.Default.Zero)
		.Prop(x => x.Height, LengthCoder.Length.Default.Zero)
		.Prop(x => x.Label, ExpressionCoder.Expression.Default.EmptyString)
		.Prop(x => x.Bookmark, ExpressionCoder.Expression.Default.EmptyString)
		.Prop(x => x.ToolTip, ExpressionCoder.Expression.Default.EmptyString)
		.Prop(x => x.Top, LengthCoder.Length.Default.Zero)
		.Prop(x => x.Visibility, GrapeCity.ActiveReports.Rdl.Extensibility.XML.VisibilitySerializer.Create(SerializerBuilder.CurrentDefinitionXmlNSDef))
		.Prop(x => x.Width, LengthCoder.Length.Default.Zero)
		.Prop(x => x.ZIndex, Coders.IntDefZero)
		.Prop(x => x.DataElementName, Coders.StringDefEmpty)
		.Prop(x => x.DataElementOutput, Coders.Enum<PageReportModel.DataElementOutput>().Default(PageReportModel.DataElementOutput.Auto))
		.Prop(x => x.Style, StyleSerializers2.ArNsInstance)
		.CustomProp(x => x.Custom)
		.Attr(x => x.Name, Coders.StringDefEmpty)
		.Prop(x=>x.DataSetParameters, SerializerBuilder.Collection<GrapeCity.ActiveReports.PageReportModel.Parameter>(GrapeCity.ActiveReports.Rdl.Extensibility.XML.DataSetParametersSerializer.Create(PageReportModel.Document.CurrentDefinitionXmlNSDef)), x => x.Count == 0)
		.Prop(x=>x.NewSection, Coders.Bool(defaultValue:false))
		.Prop(x=>x.DataSetName, Coders.StringDefEmpty)
		.Prop(x=>x.Filters, SerializerBuilder.Collection<GrapeCity.ActiveReports.PageReportModel.Filter>(GrapeCity.ActiveReports.Rdl.Extensibility.XML.FiltersSerializer.Create(PageReportModel.Document.CurrentDefinitionXmlNSDef)), x => x.Count == 0)
		.Prop(x=>x.NoRows, ExpressionCoder.Expression.Default.EmptyString)
		.Prop(x=>x.PageName, ExpressionCoder.Expression.Default.EmptyString)
		.Prop(x=>x.LayerName, GrapeCity.ActiveReports.Core.Rdl.Seralization.Common.Coders.String("default"))
		.Prop(x=>x.KeepTogether, Coders.Bool(defaultValue:false))
		.Prop(x=>x.LinkToChild, Coders.StringDefEmpty)
		.Prop(x=>x.PageBreakAtEnd, Coders.Bool(defaultValue:false))
		.Prop(x=>x.PageBreakAtStart, Coders.Bool(defaultValue:false))
		.Prop(x=>x.NewPage, Coders.Enum<PageReportModel.StartNewPage>().Default(PageReportModel.StartNewPage.None))
		.Prop(x => x.CustomPalette, SerializerBuilder.Expressions("Color"), x => x.Count == 0)
		
		.Prop(x => x.Palette, Coders.Enum<ChartPalette>().Default(ChartPalette.Office))
		.Prop(x => x.Bar, BarSerializer.Instance)
		.Prop(x => x.Footer, CaptionSerializerFactory.Create("Footer"))
		.Prop(x => x.Header, CaptionSerializerFactory.Create("Header"))
		.Prop(x => x.Legend, LegendSerializer.Instance)
		.Prop(x => x.PlotArea, PlotAreaSerializer.Instance)
		.Prop(x => x.Plots, SerializerBuilder.Collection<ChartSeries5>(PlotSerializer.Instance), x=> x.Count == 0)
		.Prop(x => x.AccessibleDescription, ExpressionCoder.Expression.Default.EmptyString)
		
		.BuildXmlSerializer();
	}
	/// <summary>
	/// Writes the chart-level legend (LegendLayout5).
	/// </summary>
	internal static class LegendSerializer
	{
		/// <summary>
		/// TextStyle and TitleStyle are each mapped twice. One form nests a Style element under
		/// Text or Title; the other is a direct TextStyle or TitleStyle element. Both forms stay in
		/// the chain, so either shape maps to the same member. Defaults are: not hidden, vertical,
		/// positioned right, and wrapping on.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilder.Type<LegendLayout5>("Legend", SerializerBuilder.CurrentDefinitionXmlNSDef, null)
			.Prop(x => x.Style, StyleSerializers2.ArNsInstance)
			.Sub("Text", b => b.Prop("Style", x => x.TextStyle, StyleSerializers2.ArNsInstance))
			.Sub("Title", b => b.Prop("Style", x => x.TitleStyle, StyleSerializers2.ArNsInstance))
			.Prop(x => x.TextStyle, StyleSerializers2.Create("TextStyle", SerializerBuilder.CurrentDefinitionXmlNSDef))
			.Prop(x => x.TitleStyle, StyleSerializers2.Create("TitleStyle", SerializerBuilder.CurrentDefinitionXmlNSDef))
			.Prop(x => x.Hidden, Coders.Bool(false))
			.Prop(x => x.Orientation, Coders.Enum<Orientation>().Default(Orientation.Vertical))
			.Prop(x => x.Position, Coders.Enum<Position>().Default(Position.Right))
			.Prop(x => x.Wrapping, Coders.Bool(true))
			.BuildXmlSerializer();
	}

	/// <summary>
	/// Writes plot-area legends (LegendOptions2), which can include value ranges.
	/// </summary>
	internal static class ChartLegendSerializer
	{
		/// <summary>
		/// Static field initializers run in textual order, so this field must stay above Instance.
		/// If it moved below, Instance would capture null for its range items. Each Range element
		/// has To, defaulting to 0, and Title, defaulting to an empty string.
		/// </summary>
		private static IXmlItemSerializer LegendRangelSerializer = SerializerBuilder.Type<RangeOption>("Range", SerializerBuilder.CurrentDefinitionXmlNSDef, null)
			.Prop(x => x.To, Coders.Default<double>(ValueCoders.Double, 0.0f))
			.Prop(x => x.Title, Coders.StringDefEmpty)
			.BuildXmlSerializer();
		/// <summary>
		/// The Title sub-element nests both the Caption expression and its Style. IconColor
		/// defaults to the expression Black. MaxHeight and MaxWidth are nullable and default to 1.
		/// RangeOptions is written under the element name LegendRangeOptions, with no
		/// empty-collection predicate.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilder.Type<LegendOptions2>("Legend", SerializerBuilder.CurrentDefinitionXmlNSDef, null)
			.Prop(x => x.Hidden, Coders.Bool(false))
			.Prop(x => x.Orientation, Coders.Enum<Orientation>().Default(Orientation.Vertical))
			.Prop(x => x.Position, Coders.Enum<Position>().Default(Position.Right))
			.Prop(x => x.Style, StyleSerializers2.ArNsInstance)
			.Sub("Text", b => b.Prop("Style", x => x.TextStyle, StyleSerializers2.ArNsInstance))
			.Sub("Title", b => b.Prop("Caption", x => x.Title, ExpressionCoder.Expression.Default.EmptyString).Prop("Style", x => x.TitleStyle, StyleSerializers2.ArNsInstance))
			.Prop(x => x.Type, Coders.Enum<LegendType>().Default(LegendType.Color))
			.Prop(x => x.IconColor, ExpressionCoder.Expression.Default.FromString("Black"))
			.Prop(x => x.MaxHeight, Coders.Default(ValueCoders.NullableDouble, new System.Nullable<double>(1)))
			.Prop(x => x.MaxWidth, Coders.Default(ValueCoders.NullableDouble, new System.Nullable<double>(1)))
			.Prop("LegendRangeOptions", x => x.RangeOptions, SerializerBuilder.Collection<RangeOption>(LegendRangelSerializer))
			
			.BuildXmlSerializer();
	}
}
