/*
 * Turns a single JSON number into a margin whose four sides all take that number, so one scalar in
 * the options stands for uniform spacing on every edge.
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
	internal class BoxSpacingConverter : ConverterBase<MarginOption>
	{
    public BoxSpacingConverter(bool strict) : base(strict)
      {
      }

    public override MarginOption _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        var number = JsonElementReader.GetNumber(node);
        // Left, right, Top and bottom all get the same value; for example, a node of 5 yields a
        // margin of 5 on each side. The parent argument is null, and the strict flag comes from
        // the conversion context, not the constructor.
        return new BoundsOptions(null, context._strictMode) {Left = number, right = number, Top = number, bottom = number};
      }
	}
}
