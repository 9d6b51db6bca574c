/*
 * Accepts a font weight given either as a named FontWeight value or as a number in a fixed range,
 * and returns it as a string. _canConvert is the gate: it runs the base check first, then tries an
 * enum match, then checks the numeric range, and reports invalidValue if all fail. _fromJson
 * prefers the enum's string form and falls back to formatting the number. The schema mirrors both
 * forms as an any-of of the enum's numeric values and a bounded number.
 */
using GrapeCity.ActiveReports.UI;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Json;
using GrapeCity.DataVisualization.TypeConverter;
using GrapeCity.DataVisualization.Chart.TypeConverter;
using GrapeCity.DataVisualization.Options;
using System.Linq;
using System.Collections.Generic;
using System.Text.Json;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.JsonSchemaDescription;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class FontWeightStringConverter : ConverterBase<string>
	{
    public FontWeightStringConverter(bool strict) : base(strict)
      {
      }

    public override bool _canConvert(JsonElement node, IJsonConversionConfig context)
      {
        if (!base._canConvert(node, context)) return false;
        // An enum match returns true at once, before any range check is made.
        if (EnumHelper._toEnumValueOrNull(node, typeof(GrapeCity.DataVisualization.Options.FontWeight)) != null) return true;
        var v = JsonElementReader.GetNumber(node);
        // Both bounds are inclusive, and they are the same EmbeddedArrays entries that the schema
        // below publishes.
        if (EmbeddedArrays.GetDouble(1) <= v && v <= EmbeddedArrays.GetDouble(15)) return true;
        // A number outside the range is reported on the context as invalidValue before the node is
        // refused.
        ReportConversionError(node, context, ErrorCode.invalidValue);
        return false;
      }

    public override string _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        var temp = OptionEnumConverters._toFontWeightFromJsonElement(node);
        // When the node names a FontWeight, the result is that enum's string form rather than the
        // raw number.
        if (temp != null) return OptionEnumConverters._toStringFromFontWeight(EnumHelper._toNonNullEnumValue<GrapeCity.DataVisualization.Options.FontWeight>(temp));
        // Otherwise the number itself is rendered as text.
        return NumberExtensions.toString(JsonElementReader.GetNumber(node));
      }

    public override JsonSchemaDescription _getJsonSchemaDescription()
      {
        var temp = new List<JsonSchemaDescription>();
        var temp1 = typeof(GrapeCity.DataVisualization.Options.FontWeight);
        var temp2 = new List<double>();
        // Collects the numeric value behind each FontWeight string name, skipping names that do
        // not map to a value.
        foreach (string temp3 in EnumHelper._getEnumStringValues(temp1)) {
          var temp4 = EnumHelper._toEnumValueOrNull(temp3, temp1);
          if (temp4 != null) ArrayExtensions.Append(temp2, new double[] {temp4.Value});
        }

        ArrayExtensions.Append(temp, new JsonSchemaDescription[] {new NumberEnumSchema(temp2)});
        // Uses the same inclusive-range bounds that _canConvert checks, so the schema and the
        // runtime check agree.
        ArrayExtensions.Append(temp, new JsonSchemaDescription[] {new NumberSchema(EmbeddedArrays.GetDouble(1), EmbeddedArrays.GetDouble(15), false, false)});
        return new AnyOfSchema(temp);
      }
	}
}
