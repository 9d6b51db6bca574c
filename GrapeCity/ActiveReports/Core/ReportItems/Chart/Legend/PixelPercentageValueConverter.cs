/*
 * Parses one JSON string into a pixel-or-percentage value option by handing the string, the
 * element, and the stored bounds and flags to ValueOptionFactory. The base converter receives the
 * name "percentage" and the showPercentageUnit flag. PixelPercentageConverter2 builds instances of
 * this class from its own settings.
 */
using System.Text.Json;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides IJsonConvertor-related methods.
    /// </summary>
    internal class PixelPercentageValueConverter : RequiredValueConverter
    {
        /// <summary>
        /// These bounds pass unchanged to the factory on every parse. They default to 0 and 1, and
        /// either one may be null.
        /// </summary>
        private readonly double? _min;
        private readonly double? _max;
        private readonly bool _canOmit;
        private readonly bool _defaultToPercentage;

        /// <summary>
        /// Creates an instance of PixelPercentageValueConverter.
        /// </summary>
        public PixelPercentageValueConverter(bool jsonSchemaMode, bool showPercentageUnit = true, double? min = 0d, double? max = 1d, bool canOmit = true, bool defaultToPercentage = false) : base(jsonSchemaMode, "percentage", showPercentageUnit)
        {
            _min = min;
            _max = max;
            _canOmit = canOmit;
            _defaultToPercentage = defaultToPercentage;

        }

        /// <summary>
        /// Converts the Json to an object.
        /// </summary>
        /// <returns>The converted value.</returns>
        protected override ValueOption ParseValue(JsonElement elem, IJsonConversionConfig context)
        {
            // No checks happen here, because the factory call does all of the parsing and
            // bounding.
            return ValueOptionFactory._parseStringPixelPercentageValueOption(JsonElementReader.GetStringValue(elem), elem, _min, _max, _canOmit, _defaultToPercentage);
        }
    }
}
