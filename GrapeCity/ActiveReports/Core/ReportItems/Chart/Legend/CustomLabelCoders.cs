/*
 * Maps a chart custom label to a JSON object holding an optional style, two offsets given as
 * lengths, and a text expression. OffsetX pairs with a zero length, while OffsetY pairs with half
 * a centimetre, built as new Length(0.5, Length.Unit.CM).
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Json;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class CustomLabelCoders
    {
        public static JsonCoder<CustomLabel> Instance = new JsonObjectCoderBuilder<CustomLabel>()
            .Prop(x => x.Style, JsonCoders.Optional(StyleCoders2.Instance))
            .Prop(x => x.OffsetX, JsonReportCoders.LengthDefZero)
            .Prop(x => x.OffsetY, JsonCoders.Default(JsonReportCoders.Length, new Length(0.5, Length.Unit.CM)))
            .Prop(x => x.Text, JsonReportCoders.ExpressionDefEmpty, x => x == null)
            .End();
    }
}
