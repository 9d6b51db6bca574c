/*
 * Turns a JSON string into a symbol option whose shape is named by that string. The pattern check
 * is left to PatternConverter. _fromJson builds a NamedContentOption with no content, sets its
 * Name from the string, and wraps it in a SymbolOption with no data and the default
 * SymbolItemType. Neither object keeps the source JSON.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  using GrapeCity.DataVisualization.Chart;
  using GrapeCity.DataVisualization.Options;
  using GrapeCity.DataVisualization.Util;
  using System.Text.Json;
  
  /// <summary>
  /// Provides a converter that converts an object that implements the <see cref="AcjOptions"/> interface to/from JSON.
  /// </summary>
  /// <nodoc/>
  internal class SymbolItemConverter : PatternConverter<AcjOptions> {
    public SymbolItemConverter(bool enabled, string pattern = null, bool flag = false) : base(enabled, pattern, flag) {
    }
    
    /// <inheritdoc/>
    public override AcjOptions _fromJson(JsonElement element, IJsonConversionConfig config) {
      NamedContentOption shape = default;
      JsonElement? option;
      option = default(JsonElement?);
      shape = new NamedContentOption(option, config._strictMode);
      shape.content = null;
      shape.Name = JsonElementReader.GetStringValue(element);
      return new SymbolOption(option, config._strictMode)
      {Data = null, shape = shape, SymbolType = default(SymbolItemType)};
    }
  }
}
