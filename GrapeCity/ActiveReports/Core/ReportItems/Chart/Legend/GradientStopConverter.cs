/*
 * Converts gradient stops as an item list whose primary converter is ColorOptionConverter2. The
 * schema is taken from a separate ColorOptionConverter2 built with the same default strict mode.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Accessibility;
using GrapeCity.DataVisualization.Options;

#pragma warning disable SA1313

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GradientStopConverter : ItemListConverter<IGradientStop2>
    {
        /// <summary>
        /// fresh defaults to false here, unlike the list converter, and is passed unchanged to
        /// ItemListConverter.
        /// </summary>
        public GradientStopConverter(bool strictMode, bool fresh = false)
            : base(strictMode, fresh)
        { }

        protected override IJsonConverter<IGradientStop2> CreatePrimaryConverter()
        {
            return new ColorOptionConverter2(defaultStrictMode);
        }

        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            return (new ColorOptionConverter2(defaultStrictMode))._getJsonSchemaDescription();
        }
    }
}
