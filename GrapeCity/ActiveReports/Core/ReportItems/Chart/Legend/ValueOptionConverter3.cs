/*
 * Extends the pixel and percentage value converter so that the string "auto" is accepted as well.
 * _canConvert and _fromJson check for "auto" first and hand every other string to the base. The
 * schema becomes an anyOf of the "auto" enum and the base schema.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  using GrapeCity.DataVisualization.Drawing;
  using GrapeCity.DataVisualization.Expression;
  using GrapeCity.DataVisualization.Options;
  using GrapeCity.DataVisualization.Util;
  using System.Collections.Generic;
  using System.Text.Json;
  
  /// <summary>
  /// Provides a converter that converts an object that implements the <see cref="ValueOption"/> interface to/from JSON.
  /// </summary>
  /// <nodoc/>
  internal class ValueOptionConverter3 : PixelPercentageValueConverter {
    public ValueOptionConverter3(bool enabled, bool flag1 = true, double? value1 = 0, double? value2 = 1, bool flag2 = true, bool flag3 = false) : base(enabled, flag1, value1, value2, flag2, flag3) {
    }
    
    /// <inheritdoc/>
    public override bool _canConvert(JsonElement element, IJsonConversionConfig config) {
      // Only strings pass: a non-string element is rejected here without asking the base.
      return JsonElementReader.IsString(element) && ((JsonElementReader.GetStringValue(element) == "auto") || base._canConvert(element, config));
    }
    
    /// <inheritdoc/>
    public override ValueOption _fromJson(JsonElement element, IJsonConversionConfig config) {
      // For "auto", the result keeps the raw element, is typed Auto, and takes its numeric value
      // from EmbeddedArrays. The base is not called for this case.
      if (JsonElementReader.GetStringValue(element) == "auto") {
        ValueOption2 option = new ValueOption2(null, config._strictMode);
        option._setOption(element);
        option.Type = ValueOptionType.Auto;
        option.value = EmbeddedArrays.GetDouble(0);
        return option;
      } else {
        return base._fromJson(element, config);
      }
    }
    
    /// <inheritdoc/>
    public override JsonSchemaDescription _getJsonSchemaDescription() {
      List<JsonSchemaDescription> descriptions = new List<JsonSchemaDescription>();
      // The "auto" alternative is listed first, followed by the base description.
      ArrayExtensions.Append(descriptions, new JsonSchemaDescription[] {new StringEnumSchema(new List<string>() {"auto"})});
      ArrayExtensions.Append(descriptions, new JsonSchemaDescription[] {base.CreateSchemaDescription()});
      return new AnyOfSchema(descriptions);
    }
  }
}
