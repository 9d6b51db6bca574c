/*
 * Supplies ItemListConverter with a SchemaProvider for ITransform items, built with the base
 * class's defaultStrictMode. The list's JSON schema description comes from a second, new
 * SchemaProvider.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TransformListConverter : ItemListConverter<ITransform>
    {
        public TransformListConverter(bool strictMode, bool testMode = false) : base(strictMode, testMode) { }

        protected override IJsonConverter<ITransform> CreatePrimaryConverter() => new SchemaProvider(defaultStrictMode);

        protected override JsonSchemaDescription CreateSchemaDescription() => new SchemaProvider(defaultStrictMode)._getJsonSchemaDescription();
    }
}
