/*
 * Fills in default line styling on a chart plot's data series. CorrectPlotDefaults walks every
 * series and replaces its border with one built by GetDefaultLineStyle. It does this on
 * candlestick and high-low-open-close plots when the border style is inherited, and on line and
 * radar line plots every time.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class PlotDefaults
    {
        public static void CorrectPlotDefaults(Plot plot)
        {
            foreach (DataSeries serie in plot.DataSeries)
            {
                if (plot.Type == PlotType.Candlestick || plot.Type == PlotType.HighLowOpenClose)
                {
                    if (serie.Style.Border.Style.IsInheritedValue())
                    {
                        serie.Style.Border = GetDefaultLineStyle(serie.Style.Border);
                    }
                }

                // Unlike the branch above, this runs whatever the border style is. Passing a
                // non-null color turns off the Black fallback, so an inherited color takes the
                // passed value.
                if (plot.Type == PlotType.Line || plot.Type == PlotType.RadarLine)
                {
                    serie.Style.Border = GetDefaultLineStyle(serie.Style.Border, null, "");
                }
            }
        }

        /// <summary>
        /// Gets the default line style.
        /// </summary>
        /// <param name="border">The border.</param>
        /// <param name="width">The width.</param>
        /// <param name="color">The color.</param>
        /// <param name="style">The style.</param>
        public static Border GetDefaultLineStyle(Border border, string width = null, string color = null, string style = null)
        {
            // A new Border is built and replaces the series border. Each explicitly set width,
            // color or style is kept, and inherited ones take the argument or its default.
            return new Border()
            {
                Width = SetDefaultLineStyle(border.Width, width ?? "1pt"),
                Color = SetDefaultLineStyle(border.Color, color ?? "Black"),
                Style = SetDefaultLineStyle(border.Style, style ?? "Solid")
            };
        }

        /// <summary>
        /// An inherited option becomes an expression from the given text, such as "1pt". An
        /// explicitly set one, such as "2pt", is returned unchanged.
        /// </summary>
        private static GrapeCity.Enterprise.Data.Expressions.ExpressionInfo SetDefaultLineStyle(GrapeCity.Enterprise.Data.Expressions.ExpressionInfo styleOption, string value )
        {
            return styleOption.IsInheritedValue() ? Enterprise.Data.Expressions.ExpressionInfo.FromString(value) : styleOption;
        }
    }
}
