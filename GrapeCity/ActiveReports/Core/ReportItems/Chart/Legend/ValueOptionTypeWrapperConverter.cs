/*
 * Reads lists of value options by delegating each item to a converter that stores the JSON number
 * as a Pixel-typed value option. The wrapper builds a new item converter per call and another for
 * its schema, both with its default strict mode.
 */
using GrapeCity.ActiveReports.UI;
using System;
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
	internal class ValueOptionTypeWrapperConverter : ItemListConverter<ValueOption>
	{
    public ValueOptionTypeWrapperConverter(bool strict, bool keepContext = false) : base(strict, keepContext)
      {
      }

    /// <summary>
    /// The item converter gets the wrapper's default strict mode; each option it builds takes its
    /// own strict flag from the context.
    /// </summary>
    protected override IJsonConverter<ValueOption> CreateItemConverter()
      {
        return new ValueOptionTypeConverter(defaultStrictMode);
      }

    protected override JsonSchemaDescription CreateSchemaDescription()
      {
        return new ValueOptionTypeConverter(defaultStrictMode)._getJsonSchemaDescription();
      }
	}

	internal class ValueOptionTypeConverter : ConverterBase<ValueOption>
	{
    public ValueOptionTypeConverter(bool strict) : base(strict)
      {
      }

    /// <summary>
    /// The number is kept as read and tagged Pixel; for example, 8 yields a Pixel option of 8.
    /// </summary>
    public override ValueOption _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        return new ValueOption2(null, context._strictMode) {Type = GrapeCity.DataVisualization.Options.ValueOptionType.Pixel, value = JsonElementReader.GetNumber(node)};
      }
	}
}
