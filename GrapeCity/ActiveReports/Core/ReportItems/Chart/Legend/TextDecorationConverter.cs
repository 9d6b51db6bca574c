/*
 * Decodes a text decoration from an integer bit mask. One bit is tested per decoration, so
 * overline, line-through and underline are set independently.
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
	internal class TextDecorationConverter : ConverterBase<TextDecorationOptions>
	{
    public TextDecorationConverter(bool strict) : base(strict)
      {
      }

    public override TextDecorationOptions _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        // The lowest bit selects overline, so a value of 1 sets only overline and 0 clears all
        // three. The other two masks come from EmbeddedArrays, and the integer is read again for
        // each test.
        bool overline = (JsonElementReader.GetInteger(node) & 1) != 0;
        bool lineThrough = (JsonElementReader.GetInteger(node) & EmbeddedArrays.GetInt(2)) != 0;
        bool underline = (JsonElementReader.GetInteger(node) & EmbeddedArrays.GetInt(19)) != 0;
        return new TextDecorationOption(null, context._strictMode) {overline = overline, lineThrough = lineThrough, underline = underline};
      }
	}

}
