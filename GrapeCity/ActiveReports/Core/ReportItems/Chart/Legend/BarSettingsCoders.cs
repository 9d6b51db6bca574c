/*
 * Builds a shared JSON coder for chart bar settings that maps five nullable size and overlap
 * values, each declared with null as its default, and closes the builder chain with End().
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class BarSettingsCoders
    {
        /// <summary>
        /// None of these doubles has a numeric default. The axis coder, by contrast, declares 1 as
        /// the default for its MaxHeight and MaxWidth.
        /// </summary>
        public static JsonCoder<BarSettings> Instance = new JsonObjectCoderBuilder<BarSettings>()
            .Prop(x => x.BottomWidth, JsonCoders.Default<double?>(JsonCoders.NullableDouble, null))
            .Prop(x => x.NeckHeight, JsonCoders.Default<double?>(JsonCoders.NullableDouble, null))
            .Prop(x => x.Overlap, JsonCoders.Default<double?>(JsonCoders.NullableDouble, null))
            .Prop(x => x.TopWidth, JsonCoders.Default<double?>(JsonCoders.NullableDouble, null))
            .Prop(x => x.Width, JsonCoders.Default<double?>(JsonCoders.NullableDouble, null))
            .End();
    }
}
