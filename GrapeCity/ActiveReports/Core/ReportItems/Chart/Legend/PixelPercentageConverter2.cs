using System.Text.Json;
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides IJsonConvertor-related methods.
    /// </summary>
    internal class PixelPercentageConverter2 : ItemListConverter<ValueOption>
    {
        private readonly bool _showPercentageUnit;
        private readonly double? _min;
        private readonly double? _max;
        private readonly bool _canOmit;
        private readonly bool _defaultToPercentage;

        /// <summary>
        /// Creates an instance of PixelPercentageConverter2.
        /// </summary>
        public PixelPercentageConverter2(bool jsonSchemaMode, bool showPercentageUnit = true, bool showNumberUnit = true, double? min = 0d, double? max = null, bool canOmit = true, bool defaultToPercentage = false) : base(jsonSchemaMode, showPercentageUnit)
        {
            _showPercentageUnit = showNumberUnit;
            _min = min;
            _max = max;
            _canOmit = canOmit;
            _defaultToPercentage = defaultToPercentage;
        }

        /// <summary>
        /// Whether this reader can convert the Json.
        /// </summary>
        /// <returns>Whether this reader can convert the Json.</returns>
        public override bool _canConvert(JsonElement elem, IJsonConversionConfig context)
        {
            if (JsonElementReader.IsString(elem))
            {
                var strictMode = context._strictMode;
                if (strictMode != true)
                {
                    return true;
                }
                return base._canConvert(elem, context);
            }
            return false;
        }

        /// <summary>
        /// Returns Json schema.
        /// </summary>
        /// <returns>Json schema.</returns>
        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            return new PixelPercentageValueConverter(defaultStrictMode, _showPercentageUnit, _min, _max, _canOmit, _defaultToPercentage)._getJsonSchemaDescription();
        }

        /// <summary>
        /// Returns an instance of JSON convertor.
        /// </summary>
        /// <returns>JSON convertor.</returns>
        protected override IJsonConverter<ValueOption> CreateSecondaryConverter()
        {
            return new PixelPercentageValueConverter(defaultStrictMode, _showPercentageUnit, _min, _max, _canOmit, _defaultToPercentage);
        }
    }
}
