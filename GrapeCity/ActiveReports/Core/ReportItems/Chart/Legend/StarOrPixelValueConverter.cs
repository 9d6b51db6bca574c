using System.Text.Json;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides IJsonConvertor-related methods.
    /// </summary>
    internal class StarOrPixelValueConverter : RequiredValueConverter
    {
        /// <summary>
        /// Creates an instance of StarOrPixelValueConverter.
        /// </summary>
        public StarOrPixelValueConverter(bool jsonSchemaMode, bool canOmit = true) : base(jsonSchemaMode, "pixelAuto", canOmit) { }

        /// <summary>
        /// Whether this reader can convert the Json.
        /// </summary>
        /// <returns>Whether this reader can convert the Json.</returns>
        public override bool _canConvert(JsonElement elem, IJsonConversionConfig context)
        {
            if (JsonElementReader.IsString(elem))
            {
                var s = JsonElementReader.GetStringValue(elem);
                if (s == "auto")
                {
                    //Auto
                    return true;
                }
            }

            return base._canConvert(elem, context);
        }

        /// <summary>
        /// Converts the Json to an object.
        /// </summary>
        /// <returns>The converted value.</returns>
        protected override ValueOption ParseValue(JsonElement elem, IJsonConversionConfig context)
        {
            var s = JsonElementReader.GetStringValue(elem);
            if (s == "auto")
            {
                //Auto
                s = "1*";
            }

            var length = ValueOptionFactory._parseValueWithUnit(s, "*");
            if (double.IsNaN(length) == false)
            {
                //Star
                return ValueOptionFactory._starValueOption(length, elem);
            }

            length = ValueOptionFactory._parseValueWithUnit(s, "px");
            if (double.IsNaN(length) == false)
            {
                //Pixel
                return ValueOptionFactory._pixelValueOption(length, elem);
            }

            length = ValueOptionFactory._parseValueWithUnit(s, "");
            if (double.IsNaN(length) == false)
            {
                //Pixel
                return ValueOptionFactory._pixelValueOption(length, elem);
            }

            return null;
        }
    }
}
