/*
 * Builds chart line style options from a report style's border settings: the stroke color, the
 * width in pixels, and a comma-separated dash pattern derived from the border style.
 */
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class LineStyleFactory
    {
        public static LineStyleOptions GetLineStyle(IStyle style, bool isPrint, string defaultColor = "Black")
        {
            double strokeWidthFactor = GetStrokeWidth(style);
            // Outside print mode the dash pattern is sized as if the width were 1, so a dashed 3
            // px border gives "4, 1" on screen but "12, 3" in print; strokeWidth itself keeps the
            // real width in both cases.
            var adjustedStrokeWidthFactor = isPrint ? strokeWidthFactor : 1.0f;
            
            // Enum.Parse ignores case here but throws if DefaultBorderStyle is not a
            // BorderDrawingStyle name.
            var borderDrawingStyle = (BorderDrawingStyle)(System.Enum.Parse(typeof(BorderDrawingStyle), style.DefaultBorderStyle, true));

            // The stroke color is the border color when one is set, otherwise defaultColor, and
            // null when defaultColor is also null or empty.
            return new StyleOptions
            {
                stroke = string.IsNullOrEmpty(style.DefaultBorderColor) ? string.IsNullOrEmpty(defaultColor) ? null : ChartHelpers.CreateColorOption(defaultColor) : ChartHelpers.CreateColorOption(style.DefaultBorderColor),
                strokeWidth = strokeWidthFactor,
                strokeDasharray = GetDashArray(borderDrawingStyle, adjustedStrokeWidthFactor)
            };
        }

        private static double GetStrokeWidth(IStyle style)
        {
            if (style.DefaultBorderStyle.ToLower() == "none")
            {
                return 0.0f;
            }

            // Converts twips to pixels at 15 twips per pixel (96 per inch), so a 1pt border, which
            // is 20 twips, becomes about 1.33 px.
            return style.DefaultBorderWidth.ToTwips() / 15.0f;
        }

        /// <summary>
        /// Each dash is four widths long and each gap or dot is one width; solid and unlisted
        /// styles give "0". Invariant formatting keeps a period as the decimal separator, so dotted
        /// at 1.5 gives "1.5, 1.5".
        /// </summary>
        public static string GetDashArray(BorderDrawingStyle borderStyle, double strokeWidth)
        {
            var dashLength = strokeWidth * 4;
            switch (borderStyle)
            {
                case BorderDrawingStyle.dotted:
                    return System.FormattableString.Invariant($"{strokeWidth}, {strokeWidth}");
                case BorderDrawingStyle.dashed:
                    return System.FormattableString.Invariant($"{dashLength}, {strokeWidth}");
                case BorderDrawingStyle.dotdash:
                    return System.FormattableString.Invariant($"{dashLength}, {strokeWidth}, {strokeWidth}, {strokeWidth}");
                case BorderDrawingStyle.dotdotdash:
                    return System.FormattableString.Invariant($"{dashLength}, {strokeWidth}, {strokeWidth}, {strokeWidth}, {strokeWidth}, {strokeWidth}");
                default:
                    return "0";
            }
        }
    }
}
