/*
 * Turns a JSON number into a value option of Value type that carries the number unchanged, with a
 * null parent and the context's strict mode.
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
	internal class ValueOptionConverter : ConverterBase<ValueOption>
	{
    public ValueOptionConverter(bool strict) : base(strict)
      {
      }

    public override ValueOption _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        // No range check is made; for example, 12.5 becomes a Value-typed option holding 12.5.
        return new ValueOption2(null, context._strictMode) {Type = GrapeCity.DataVisualization.Options.ValueOptionType.Value, value = JsonElementReader.GetNumber(node)};
      }
	}
}
