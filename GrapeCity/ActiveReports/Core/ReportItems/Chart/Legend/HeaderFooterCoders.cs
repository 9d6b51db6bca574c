/*
 * Maps a chart header or footer to a JSON object holding alignment, height, style and title. The
 * alignments default to Center and Middle. Height is a nullable double whose default is null.
 * Title is an expression passed with a null-test predicate.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class HeaderFooterCoders
    {
        public static JsonCoder<HeaderFooter> Instance = new JsonObjectCoderBuilder<HeaderFooter>()
            .Prop(x => x.HAlign, JsonCoders.Default(JsonCoders.Enum<HAlign>(), HAlign.Center))
            .Prop(x => x.VAlign, JsonCoders.Default(JsonCoders.Enum<VAlign>(), VAlign.Middle))
            .Prop(x => x.Height, JsonCoders.Default<double?>(JsonCoders.NullableDouble, null))
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.Title, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .End();
    }
}
