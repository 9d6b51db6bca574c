/*
 * Converts a report style's four paddings into chart padding options measured in pixels.
 */
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using GcChart = GrapeCity.DataVisualization.Chart.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class PaddingFactory
    {
        public static PaddingOptions GetPaddings(IStyle style)
        {
            // Each side is converted through twips at 15 twips per pixel, so 6pt of padding (120
            // twips) becomes an 8 pixel value option.
            return new PaddingOptions
            {
                left = ChartHelpers.CreateValueOption(style.PaddingLeft.ToTwips() / 15.0f, ValueOptionType.Pixel),
                right = ChartHelpers.CreateValueOption(style.PaddingRight.ToTwips() / 15.0f, ValueOptionType.Pixel),
                top = ChartHelpers.CreateValueOption(style.PaddingTop.ToTwips() / 15.0f, ValueOptionType.Pixel),
                bottom = ChartHelpers.CreateValueOption(style.PaddingBottom.ToTwips() / 15.0f, ValueOptionType.Pixel)
            };
        }
    }
}
