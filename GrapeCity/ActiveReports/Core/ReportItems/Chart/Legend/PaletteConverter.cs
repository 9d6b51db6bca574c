/*
 * Expands a numeric palette identifier into a list of colour entries. The enum value is turned
 * into its name, the named palette's CSS colours are fetched, and each colour becomes a Color-type
 * palette entry. Only numeric nodes are accepted, and the enum check applies only in strict mode.
 */
using GrapeCity.ActiveReports.UI;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Json;
using GrapeCity.DataVisualization.TypeConverter;
using GrapeCity.DataVisualization.Chart.TypeConverter;
using GrapeCity.DataVisualization.Options;
using System.Drawing;
using System.Collections.Generic;
using System.Text.Json;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.JsonSchemaDescription;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PaletteConverter : EnumConverterBase<List<PaletteColor>>
	{
    public PaletteConverter(bool strict) : base(strict, typeof(GrapeCity.DataVisualization.Options.Palette))
      {
      }

    public override bool _canConvert(JsonElement node, IJsonConversionConfig context)
      {
        // Non-numbers are refused in every mode. In non-strict mode any number passes, while
        // strict mode defers to the base enum check.
        if (JsonElementReader.IsNumber(node)) {
          if (context._strictMode == false) return true;
          return base._canConvert(node, context);
        }
        return false;
      }

    public override List<PaletteColor> _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        var temp = EnumHelper._toEnumValueOrNull(node, typeof(GrapeCity.DataVisualization.Options.Palette));
            // Each CSS colour string of the named palette is mapped, in order, to a PaletteOptions
            // entry whose fill is built from that string.
            if (temp != null) return ArrayExtensions.Map<PaletteColor, string>(ChartPalettes.getPaletteColors(EnumHelper._toEnumStringFromEnumValue(temp.Value, typeof(GrapeCity.DataVisualization.Options.Palette))), (color) => {
            PaletteColor temp0 = new PaletteOptions(null, context._strictMode);
            temp0.type = GrapeCity.DataVisualization.Options.PaletteItemType.Color;
            IColorFill temp1 = CssColorOptionFactory._buildCssColorOptionFromCss(color);
            temp0.color = temp1;
            return temp0;
          });
        // A number that is not a Palette value, which only non-strict mode lets through, yields an
        // empty list rather than null.
        return new List<PaletteColor>();
      }
	}
}
