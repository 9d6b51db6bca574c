/*
 * Converts a JSON array of gradient stops, using ColorOptionConverter2 as the primary converter
 * and ColorStopOptionConverter as the secondary one. It describes the array schema from those same
 * two converters in that order.
 */
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GradientStopListConverter : ListConverterBase<IGradientStop2>
    {
        public GradientStopListConverter(bool strictMode, bool fresh = true)
            : base(strictMode, fresh)
        { }

        public override List<IGradientStop2> _fromJson(JsonElement json, IJsonConversionConfig errorProvider)
        {
            // After the base list is parsed, entries that came back null are filtered out. For
            // example, items parsed as [a, null, b] give [a, b], so the returned list carries no
            // null stops.
            List<IGradientStop2> result = base._fromJson(json, errorProvider);
            return ArrayExtensions.filter(result, o => o != null);
        }

        protected override IJsonConverter<IGradientStop2> CreatePrimaryConverter()
        {
            return new ColorOptionConverter2(defaultStrictMode);
        }

        protected override IJsonConverter<IGradientStop2> CreateSecondaryConverter()
        {
            return new ColorStopOptionConverter(defaultStrictMode, null, false);
        }

        /// <summary>
        /// Both item schemas go into one ArraySchema, listed in the same primary-then-secondary
        /// order the converters use.
        /// </summary>
        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            List<JsonSchemaDescription> __schemas = new List<JsonSchemaDescription>();
            ArrayExtensions.Append(__schemas, new JsonSchemaDescription[]
            {
                new ColorOptionConverter2(defaultStrictMode)._getJsonSchemaDescription(),
                new ColorStopOptionConverter(defaultStrictMode, null, false)._getJsonSchemaDescription(),
            });
            return new ArraySchema(__schemas, null, null);
        }
    }
}
