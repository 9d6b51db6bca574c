/*
 * Maps a chart pointer to a JSON object holding an optional style, an End expression passed with a
 * null-test predicate, and needle and pin widths given as lengths with a zero default.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class PointerCoders
    {
        public static JsonCoder<Pointer> Instance = new JsonObjectCoderBuilder<Pointer>()
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.End, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .Prop(x => x.NeedleWidth, JsonReportCoders.LengthDefZero)
            .Prop(x => x.NeedlePinWidth, JsonReportCoders.LengthDefZero)
            .End();
    }
}
