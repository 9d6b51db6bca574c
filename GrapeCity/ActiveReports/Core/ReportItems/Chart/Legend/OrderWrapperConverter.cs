/*
 * Reads sort order from JSON. The list converter delegates each item to an enum converter that
 * recognises OrderType names and wraps a match in a new sort option holding that order. Input that
 * is not an OrderType value produces null.
 */
using GrapeCity.ActiveReports.UI;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Json;
using GrapeCity.DataVisualization.TypeConverter;
using GrapeCity.DataVisualization.Chart.TypeConverter;
using GrapeCity.DataVisualization.Options;
using System.Text.Json;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.JsonSchemaDescription;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class OrderWrapperConverter : ItemListConverter<SortOption>
	{
    public OrderWrapperConverter(bool strict, bool keepContext = false) : base(strict, keepContext)
      {
      }

    /// <summary>
    /// Each call creates a new item converter with the wrapper's default strict mode; the schema
    /// uses a separate instance of the same type.
    /// </summary>
    protected override IJsonConverter<SortOption> CreateItemConverter()
      {
        return new OrderTypeConverter(defaultStrictMode);
      }

    protected override JsonSchemaDescription CreateSchemaDescription()
      {
        return new OrderTypeConverter(defaultStrictMode)._getJsonSchemaDescription();
      }
	}

	/// <summary>
	/// The base receives the OrderType enum type, and _fromJson looks up that same type, so
	/// validation and conversion share one set of names.
	/// </summary>
	internal class OrderTypeConverter : EnumConverterBase<SortOption>
	{
    public OrderTypeConverter(bool strict) : base(strict, typeof(GrapeCity.DataVisualization.Options.OrderType))
      {
      }

    public override SortOption _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        var temp = EnumHelper._toEnumValueOrNull(node, typeof(GrapeCity.DataVisualization.Options.OrderType));
        if (temp != null) {
        GrapeCity.DataVisualization.Options.OrderType value = EnumHelper._enumValueToEnum<GrapeCity.DataVisualization.Options.OrderType>(temp.Value, typeof(GrapeCity.DataVisualization.Options.OrderType));
        // The matched enum value becomes the order of a new SortOption2, with a null parent and
        // the context's strict mode.
        return new SortOption2(null, context._strictMode) {order = value};
        }
        // Unrecognised input yields null, not a default order.
        return null;
      }
	}
}
