/*
 * Turns a single JSON number into padding whose four sides all hold one pixel value, built from
 * the number and the node.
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
	internal class PixelBoxSpacingConverter : ConverterBase<PaddingOption>
	{
    public PixelBoxSpacingConverter(bool strict) : base(strict)
      {
      }

    public override PaddingOption _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        var value = JsonElementReader.GetNumber(node);
        var result = new BoxSpacing(null, context._strictMode);
        // The pixel value is built once and assigned to left, right, top and bottom in turn; for
        // example, 4 gives all four sides the same 4-pixel value.
        var temp = ValueOptionFactory._pixelValueOption(value, node);
        result.left = temp;
        result.right = temp;
        result.top = temp;
        result.bottom = temp;
        return result;
      }
	}
}
