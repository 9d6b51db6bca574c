using System.Text.Json;
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides IJsonConvertor-related methods.
    /// </summary>
    internal class StarOrPixelConverter : ItemListConverter<ValueOption>
    {
        /// <summary>
        /// Creates an instance of StarOrPixelConverter.
        /// </summary>
        public StarOrPixelConverter(bool jsonSchema, bool defaultState = false) : base(jsonSchema, defaultState) { }

        /// <summary>
        /// Returns a JSON schema.
        /// </summary>
        /// <returns>A JSON schema.</returns>
        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            return new StarOrPixelValueConverter(defaultStrictMode, true)._getJsonSchemaDescription();
        }

        /// <summary>
        /// Returns an instance of JSON convertor.
        /// </summary>
        /// <returns>JSON convertor.</returns>
        protected override IJsonConverter<ValueOption> CreateSecondaryConverter()
        {
            return new StarOrPixelValueConverter(defaultStrictMode, true);
        }
    }
}
