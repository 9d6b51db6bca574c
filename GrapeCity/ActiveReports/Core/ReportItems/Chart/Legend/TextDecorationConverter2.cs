/*
 * Parses a space-separated text-decoration string into a TextDecorationOptions with one nullable
 * flag per keyword.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  using GrapeCity.DataVisualization.Chart;
  using GrapeCity.DataVisualization.Options;
  using GrapeCity.DataVisualization.Util;
  using System.Text.Json;
  
  /// <summary>
  /// Provides a converter that converts an object that implements the <see cref="TextDecorationOptions"/> interface to/from JSON.
  /// </summary>
  /// <nodoc/>
  internal class TextDecorationConverter2 : PatternConverter<TextDecorationOptions> {
    /// <summary>
    /// The pattern passed to the base names the three keywords that _fromJson accepts.
    /// </summary>
    public TextDecorationConverter2(bool enabled) : base(enabled, "overline lineThrough underline", false) {
    }
    
    /// <inheritdoc/>
    public override TextDecorationOptions _fromJson(JsonElement element, IJsonConversionConfig config) {
      // The flags start as null, and only a listed keyword sets one to true, so a missing keyword
      // stays null rather than false. For example, "underline overline" gives overline and
      // underline true and lineThrough null.
      string text = JsonElementReader.GetStringValue(element);
      bool? hasOverline;
      hasOverline = default(bool?);
      bool? hasLineThrough;
      hasLineThrough = default(bool?);
      bool? hasUnderline;
      hasUnderline = default(bool?);
      foreach (string part in StringUtil.split(text, " ", EmbeddedArrays.GetDouble(26))) {
        // Parts are trimmed before matching. Any other word throws ChartException2 with
        // UnexpectedValue, so one unknown word rejects the whole value.
        switch (StringUtil.Trim(part)) {
          case "overline":
            hasOverline = true;
            break;
          case "lineThrough":
            hasLineThrough = true;
            break;
          case "underline":
            hasUnderline = true;
            break;
          default:
            throw new ChartException2(ErrorCode.UnexpectedValue, new object[] {element});
        }
      }
      return new TextDecorationOption(null, config._strictMode)
      {overline = hasOverline, lineThrough = hasLineThrough, underline = hasUnderline};
    }
  }
}
