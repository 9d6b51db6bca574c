/*
 * Builds XML serializers for three chart legend series types (size, color and shape), each as a
 * static IXmlItemSerializer made by chaining SerializerBuilder.Type, one Prop per property and
 * BuildXmlSerializer. All three describe the same common properties: visibility, orientation,
 * position, three styles, title, size limits, action, field and mode. Each Prop gives the XML
 * element name, a getter on the series object and a coder, often paired with a default value. Only
 * the size serializer adds a nested collection of range entries, which uses its own element
 * serializer.
 */
using System;

using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using RDL = GrapeCity.ActiveReports.Rdl.Extensibility.XML;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class SizeLegendSerializer
	{
		/// <summary>
		/// The same namespace string appears in all three classes; changing only one would put that
		/// series, and its style elements, in a different namespace from the others.
		/// </summary>
		private const string Namespace = "http://cdn.reports.example/ActiveReports/reporting/ReportItems/Chart";

		/// <summary>
		/// Serializes one LegendRangeOption as a "Range" element, with To as a double and Title as
		/// a string coded with an empty default. It must stay declared above Instance: static field
		/// initializers run in textual order, so if it were moved below, Instance would capture it
		/// while it is still null.
		/// </summary>
		private static IXmlItemSerializer LegendRangelSerializer = SerializerBuilder
																   .Type<LegendRangeOption>( "Range", Namespace )
																   .Prop( "To", x => x.To, ValueCoders.Double )
																   .Prop( "Title", x => x.Title, Coders.StringDefEmpty )
																   .BuildXmlSerializer();

		/// <summary>
		/// The three style properties pass StyleSerializers2.IsDefault and
		/// StyleSerializers2.Default alongside the element serializer. Action passes a predicate
		/// that consults StyleChecks.SkipAction. MaxHeight and MaxWidth use a nullable double
		/// coder, so an unset limit is kept apart from zero. RangeOptions wraps the range
		/// serializer above in a collection coder.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilder
													  .Type<SizeLegendSeries>( "SizeSeries", Namespace )
													  .Prop( "Hidden", x => x.Hidden, Coders.Bool( false ) )
													  .Prop( "Orientation", x => x.Orientation, Coders.Default( Coders.Enum<Orientation>(), Orientation.Vertical ) )
													  .Prop( "Position", x => x.Position, Coders.Default( Coders.Enum<Position>(), Position.Right ) )
													  .Prop( "Style", x => x.Style, StyleSerializers2.Create( "Style", Namespace ), StyleSerializers2.IsDefault, StyleSerializers2.Default )
													  .Prop( "TextStyle", x => x.TextStyle, StyleSerializers2.Create( "TextStyle", Namespace ), StyleSerializers2.IsDefault, StyleSerializers2.Default )
													  .Prop( "TitleStyle", x => x.TitleStyle, StyleSerializers2.Create( "TitleStyle", Namespace ), StyleSerializers2.IsDefault, StyleSerializers2.Default )
													  .Prop( "Title", x => x.Title, ExpressionCoder.Expression.Default.EmptyString )
													  .Prop( "IconColor", x => x.IconColor, ExpressionCoder.Expression.Default.EmptyString )
													  .Prop( "MaxHeight", x => x.MaxHeight, ValueCoders.NullableDouble )
													  .Prop( "MaxWidth", x => x.MaxWidth, ValueCoders.NullableDouble )
													  .Prop( "RangeOptions", x => x.RangeOptions, SerializerBuilder.Collection<LegendRangeOption>( LegendRangelSerializer ) )
													  .Prop( "Action", x => x.Action, RDL.ActionSerializer.Create( Namespace ), a => StyleChecks.SkipAction( a ) )
													  .Prop( "Field", x => x.Field, ExpressionCoder.Expression.Default.EmptyString )
													  .Prop( "Mode", x => x.Mode, Coders.Default( Coders.Enum<LegendMode>(), LegendMode.None ) )
													  .BuildXmlSerializer();
	}

	/// <summary>
	/// Differs from the size serializer only in what it lacks: it has no IconColor and no
	/// RangeOptions.
	/// </summary>
	internal static class ColorLegendSerializer
	{
		private const string Namespace = "http://cdn.reports.example/ActiveReports/reporting/ReportItems/Chart";

		/// <summary>
		/// Property list and defaults match the size serializer, so Hidden defaults to false,
		/// Orientation to Vertical, Position to Right and Mode to None. A change to the shared
		/// properties usually has to be made in all three classes.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilder
													  .Type<ColorLegendSeries>( "ColorSeries", Namespace )
													  .Prop( "Hidden", x => x.Hidden, Coders.Bool( false ) )
													  .Prop( "Orientation", x => x.Orientation, Coders.Default( Coders.Enum<Orientation>(), Orientation.Vertical ) )
													  .Prop( "Position", x => x.Position, Coders.Default( Coders.Enum<Position>(), Position.Right ) )
													  .Prop( "Style", x => x.Style, StyleSerializers2.Create( "Style", Namespace ), StyleSerializers2.IsDefault, StyleSerializers2.Default )
													  .Prop( "TextStyle", x => x.TextStyle, StyleSerializers2.Create( "TextStyle", Namespace ), StyleSerializers2.IsDefault, StyleSerializers2.Default )
													  .Prop( "TitleStyle", x => x.TitleStyle, StyleSerializers2.Create( "TitleStyle", Namespace ), StyleSerializers2.IsDefault, StyleSerializers2.Default )
													  .Prop( "Title", x => x.Title, ExpressionCoder.Expression.Default.EmptyString )
													  .Prop( "MaxHeight", x => x.MaxHeight, ValueCoders.NullableDouble )
													  .Prop( "MaxWidth", x => x.MaxWidth, ValueCoders.NullableDouble )
													  .Prop( "Action", x => x.Action, RDL.ActionSerializer.Create( Namespace ), a => StyleChecks.SkipAction( a ) )
													  .Prop( "Field", x => x.Field, ExpressionCoder.Expression.Default.EmptyString )
													  .Prop( "Mode", x => x.Mode, Coders.Default( Coders.Enum<LegendMode>(), LegendMode.None ) )
													  .BuildXmlSerializer();
	}

	/// <summary>
	/// Lies between the other two: it keeps IconColor like the size serializer but has no range
	/// collection.
	/// </summary>
	internal static class ShapeLegendSerializer
	{
		private const string Namespace = "http://cdn.reports.example/ActiveReports/reporting/ReportItems/Chart";

		/// <summary>
		/// Built in the same way as the other two, with the root element "ShapeSeries". Its Prop
		/// chain is the size chain with the RangeOptions entry removed.
		/// </summary>
		internal static IXmlItemSerializer Instance = SerializerBuilder
													  .Type<ShapeLegendSeries>( "ShapeSeries", Namespace )
													  .Prop( "Hidden", x => x.Hidden, Coders.Bool( false ) )
													  .Prop( "Orientation", x => x.Orientation, Coders.Default( Coders.Enum<Orientation>(), Orientation.Vertical ) )
													  .Prop( "Position", x => x.Position, Coders.Default( Coders.Enum<Position>(), Position.Right ) )
													  .Prop( "Style", x => x.Style, StyleSerializers2.Create( "Style", Namespace ), StyleSerializers2.IsDefault, StyleSerializers2.Default )
													  .Prop( "TextStyle", x => x.TextStyle, StyleSerializers2.Create( "TextStyle", Namespace ), StyleSerializers2.IsDefault, StyleSerializers2.Default )
													  .Prop( "TitleStyle", x => x.TitleStyle, StyleSerializers2.Create( "TitleStyle", Namespace ), StyleSerializers2.IsDefault, StyleSerializers2.Default )
													  .Prop( "Title", x => x.Title, ExpressionCoder.Expression.Default.EmptyString )
													  .Prop( "IconColor", x => x.IconColor, ExpressionCoder.Expression.Default.EmptyString )
													  .Prop( "MaxHeight", x => x.MaxHeight, ValueCoders.NullableDouble )
													  .Prop( "MaxWidth", x => x.MaxWidth, ValueCoders.NullableDouble )
													  .Prop( "Action", x => x.Action, RDL.ActionSerializer.Create( Namespace ), a => StyleChecks.SkipAction( a ) )
													  .Prop( "Field", x => x.Field, ExpressionCoder.Expression.Default.EmptyString )
													  .Prop( "Mode", x => x.Mode, Coders.Default( Coders.Enum<LegendMode>(), LegendMode.None ) )
													  .BuildXmlSerializer();
	}
}
