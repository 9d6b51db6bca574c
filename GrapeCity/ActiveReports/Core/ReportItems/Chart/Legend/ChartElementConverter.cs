using System.Text.Json;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides IJsonConvertor-related methods.
    /// </summary>
    internal class ChartElementConverter : ItemListConverter<SortOption>
    {
        /// <summary>
        /// Creates an instance of ChartElementConverter.
        /// </summary>
        public ChartElementConverter(bool jsonSchema, bool defaultState = false) : base(jsonSchema, defaultState) { }

        /// <summary>
        /// Returns a JSON schema.
        /// </summary>
        /// <returns>A JSON schema.</returns>
        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            return new OrderTypeConverter2(defaultStrictMode, null, ErrorCode.INVALID_OPTION_VALUE)._getJsonSchemaDescription();
        }

        /// <summary>
        /// Returns an instance of JSON convertor.
        /// </summary>
        /// <returns>JSON convertor.</returns>
        protected override IJsonConverter<SortOption> CreateSecondaryConverter()
        {
            return new OrderTypeConverter2(defaultStrictMode, null, ErrorCode.INVALID_OPTION_VALUE);
        }
    }
}
