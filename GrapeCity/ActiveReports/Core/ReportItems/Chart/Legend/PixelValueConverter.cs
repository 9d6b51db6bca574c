using System.Text.Json;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides IJsonConvertor-related methods.
    /// </summary>
    internal class PixelValueConverter : RequiredValueConverter
    {
        /// <summary>
        /// Creates an instance of PixelValueConverter.
        /// </summary>
        public PixelValueConverter(bool jsonSchemaMode, bool canOmit = true) : base(jsonSchemaMode, "pixelStar", canOmit) { }

        /// <summary>
        /// Converts the Json to an object.
        /// </summary>
        /// <returns>The converted value.</returns>
        protected override ValueOption ParseValue(JsonElement elem, IJsonConversionConfig context)
        {
            var s = JsonElementReader.GetStringValue(elem);

            return ValueOptionFactory._parseStringPixelValueOption(s, elem);
        }
    }
}
