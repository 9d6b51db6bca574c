/*
 * Turns a JSON string into a gradient stop through ColorOptionParser and rejects strings the
 * parser cannot turn into a stop. In the schema it describes itself as a string.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.Json;
    using GrapeCity.DataVisualization.Chart;

    internal class ColorStopOptionConverter : PatternConverter<IGradientStop2>
    {
        public ColorStopOptionConverter(bool a, string b = null, bool c = false) : base(a, b, c)
        {
        }

        public override bool _canConvert(JsonElement element, IJsonConversionConfig config)
        {
            if (!base._canConvert(element, config))
            {
                return false;
            }

            // A null parse result is reported as a conversion error before the method returns
            // false, so the rejection carries a reason.
            if (ColorOptionParser._toColorStopOptionFromString(JsonElementReader.GetStringValue(element), config) is null)
            {
                ReportConversionError(element, config, (ErrorCode)EmbeddedArrays.GetInt(16));
                return false;
            }

            return true;
        }

        public override IGradientStop2 _fromJson(JsonElement element, IJsonConversionConfig config)
        {
            // Parses the string again without a null check, so it returns null for input that
            // _canConvert would reject.
            return ColorOptionParser._toColorStopOptionFromString(JsonElementReader.GetStringValue(element), config);
        }

        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            return new StringSchema(ResourceStrings.LookupString("", 62689));
        }
    }
}
