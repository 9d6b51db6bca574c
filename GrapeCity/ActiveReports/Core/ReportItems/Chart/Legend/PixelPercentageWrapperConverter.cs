/*
 * Reads lists of pixel-or-percentage values, with optional bounds and flags that exclude zero or
 * one hundred. The wrapper stores its constructor settings and passes them unchanged to every item
 * converter and to the schema converter. The item converter hands the JSON number, the node and
 * those settings to a shared factory parser.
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
	internal class PixelPercentageWrapperConverter : ItemListConverter<ValueOption>
	{
    /// <summary>
    /// These settings are stored only to be forwarded; nothing in this class checks them.
    /// </summary>
    private readonly double? _min;
    private readonly double? _max;
    private readonly bool _exceptZero;
    private readonly bool _exceptHundred;
    /// <summary>
    /// Defaults differ from the item converter: here max defaults to null, while
    /// PixelPercentageConverter defaults it to 1, so a wrapper built without max forwards null, not
    /// 1. keepContext is fixed to false rather than exposed as a parameter.
    /// </summary>
    public PixelPercentageWrapperConverter(bool strict, double? min = 0d, double? max = default, bool exceptZero = true, bool exceptHundred = false) : base(strict, false)
      {
        _min = min;
        _max = max;
        _exceptZero = exceptZero;
        _exceptHundred = exceptHundred;
      }

    protected override IJsonConverter<ValueOption> CreateItemConverter()
      {
        return new PixelPercentageConverter(defaultStrictMode, _min, _max, _exceptZero, _exceptHundred);
      }

    protected override JsonSchemaDescription CreateSchemaDescription()
      {
        return new PixelPercentageConverter(defaultStrictMode, _min, _max, _exceptZero, _exceptHundred)._getJsonSchemaDescription();
      }
	}

	internal class PixelPercentageConverter : ConverterBase<ValueOption>
	{
    private readonly double? _min;
    private readonly double? _max;
    private readonly bool _exceptZero;
    private readonly bool _exceptHundred;
    /// <summary>
    /// Used directly, this converter defaults min to 0 and max to 1, excludes zero and allows one
    /// hundred.
    /// </summary>
    public PixelPercentageConverter(bool strict, double? min = 0d, double? max = 1d, bool exceptZero = true, bool exceptHundred = false) : base(strict)
      {
        _min = min;
        _max = max;
        _exceptZero = exceptZero;
        _exceptHundred = exceptHundred;
      }

    public override ValueOption _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        // The factory receives the node itself alongside the number read from it, together with
        // the bounds and both exclusion flags.
        return ValueOptionFactory._parseNumberPixelPercentageValueOption(JsonElementReader.GetNumber(node), node, _min, _max, _exceptZero, _exceptHundred);
      }
	}
}
