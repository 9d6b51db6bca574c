/*
 * Reads a list of palette colour entries by delegating each element to a PaletteItemConverter
 * built with this wrapper's default strict mode, and reports that converter's schema as its own.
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
	internal class PaletteItemWrapperConverter : ItemListConverter<PaletteColor>
	{
    public PaletteItemWrapperConverter(bool strict, bool keepContext = false) : base(strict, keepContext)
      {
      }

    /// <summary>
    /// Each call builds a new PaletteItemConverter; the schema method builds another with the same
    /// strict mode, so both describe one item shape.
    /// </summary>
    protected override IJsonConverter<PaletteColor> CreatePrimaryConverter()
      {
        return new PaletteItemConverter(defaultStrictMode);
      }

    protected override JsonSchemaDescription CreateSchemaDescription()
      {
        return new PaletteItemConverter(defaultStrictMode)._getJsonSchemaDescription();
      }
	}
}
