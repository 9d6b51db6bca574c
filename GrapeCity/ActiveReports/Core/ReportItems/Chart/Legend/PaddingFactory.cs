/*
 * Converts the four padding lengths of a report style into a chart BoxSpacing measured in pixels.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class PaddingFactory
    {
        public static BoxSpacing GetPaddings(GrapeCity.ActiveReports.Extensibility.Rendering.Components.IStyle s)
        {
            // Twips divided by 15 gives pixels at 96 DPI (1440 twips per inch / 96); a 6pt padding
            // is 120 twips, so 8 pixels.
            return new BoxSpacing(null, null)
            {
                left = ChartUtility.CreateValueOption(s.PaddingLeft.ToTwips() / 15f, GrapeCity.DataVisualization.Options.ValueOptionType.Pixel),
                right = ChartUtility.CreateValueOption(s.PaddingRight.ToTwips() / 15f, GrapeCity.DataVisualization.Options.ValueOptionType.Pixel),
                top = ChartUtility.CreateValueOption(s.PaddingTop.ToTwips() / 15f, GrapeCity.DataVisualization.Options.ValueOptionType.Pixel),
                bottom = ChartUtility.CreateValueOption(s.PaddingBottom.ToTwips() / 15f, GrapeCity.DataVisualization.Options.ValueOptionType.Pixel)
            };
        }
    }
}
