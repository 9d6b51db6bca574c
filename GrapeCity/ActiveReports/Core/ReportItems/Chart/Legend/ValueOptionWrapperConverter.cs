/*
 * Reads lists of value options by delegating each item to a converter that stores the JSON number
 * as a Percentage-typed value option. The wrapper builds a new item converter per call and another
 * for its schema, both with its default strict mode.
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
	internal class ValueOptionWrapperConverter : ItemListConverter<ValueOption>
	{
    public ValueOptionWrapperConverter(bool strict, bool keepContext = false) : base(strict, keepContext)
      {
      }

    /// <summary>
    /// The item converter gets the wrapper's default strict mode; each option it builds takes its
    /// own strict flag from the context.
    /// </summary>
    protected override IJsonConverter<ValueOption> CreateItemConverter()
      {
        return new DefaultValueOptionConverter(defaultStrictMode);
      }

    protected override JsonSchemaDescription CreateSchemaDescription()
      {
        return new DefaultValueOptionConverter(defaultStrictMode)._getJsonSchemaDescription();
      }
	}

	internal class DefaultValueOptionConverter : ConverterBase<ValueOption>
	{
    public DefaultValueOptionConverter(bool strict) : base(strict)
      {
      }

    /// <summary>
    /// The number is stored untouched and tagged Percentage, with no scaling: 50 stays 50 and 0.5
    /// stays 0.5.
    /// </summary>
    public override ValueOption _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        return new ValueOption2(null, context._strictMode) {Type = GrapeCity.DataVisualization.Options.ValueOptionType.Percentage, value = JsonElementReader.GetNumber(node)};
      }
	}
}
