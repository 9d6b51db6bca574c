/*
 * Translates report style values into chart option objects. TextStyleFactory builds text options
 * (color, font, size, weight, decoration and writing mode) and pixel paddings, while
 * LineStyleHelper builds the stroke color, width and dash pattern for lines. Lengths are converted
 * from twips to pixels by dividing by 15. Font style and weight strings are parsed with TryParse,
 * so unknown names fall back to the enum default, while the border style is parsed with Enum.Parse
 * and must name a known value.
 */
using System;
using System.Linq;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using I = GrapeCity.ActiveReports.Extensibility.Rendering.Components;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class TextStyleFactory
    {
        public static TextStyleOption2 GetTextStyle(I.IStyle s)
        {
            // Font style is parsed ignoring case, font weight with case; on failure each result is
            // left at its enum default.
            Enum.TryParse<GrapeCity.DataVisualization.Chart.FontStyle>(s.FontStyle, true, out GrapeCity.DataVisualization.Chart.FontStyle result);
            Enum.TryParse<GrapeCity.ActiveReports.PageReportModel.FontWeight>(s.FontWeight, out GrapeCity.ActiveReports.PageReportModel.FontWeight result2);

            // Only "tb-rl", in any case, gives vertical text; every other writing mode is
            // horizontal.
            TextWritingMode writingMode = string.Equals(s.WritingMode, "tb-rl", StringComparison.InvariantCultureIgnoreCase) ? TextWritingMode.Vertical : TextWritingMode.Horizontal;
            // Font sizes under 1 point are left null; a 10pt font gives "10pt".
            var result3 = new TextStyleOption2(null, null)
            {
                color = s.Color,
                fontFamily = s.FontFamily,
                fontSize = s.FontSize.ToPoints() >= 1f ? s.FontSize.ToPoints().ToString() + "pt" : null,
                fontStyle = result,
                fontWeight = GetFontWeight(result2),
                textDecoration = GetTextDecorationOption(s),
                writingMode = writingMode
            };
            return result3;
        }

        private static string GetFontWeight(GrapeCity.ActiveReports.PageReportModel.FontWeight fontWeight)
        {
            // Normal is mapped to W400 and Bolder to W900; other weights keep their own numeric
            // value, for example W700 gives "700".
            switch (fontWeight)
            {
                case GrapeCity.ActiveReports.PageReportModel.FontWeight.Normal:
                    fontWeight = GrapeCity.ActiveReports.PageReportModel.FontWeight.W400;
                    break;
                case GrapeCity.ActiveReports.PageReportModel.FontWeight.Bolder:
                    fontWeight = GrapeCity.ActiveReports.PageReportModel.FontWeight.W900;
                    break;
            }

            return ((int)fontWeight).ToString();
        }

        /// <summary>
        /// Same twips-to-pixel conversion as PaddingFactory.GetPaddings, for example 15 twips
        /// becoming 1 pixel.
        /// </summary>
        public static BoxSpacing GetPaddings(I.IStyle s)
        {
            var result = new BoxSpacing(null, null)
            {
                left = ChartUtility.CreateValueOption(s.PaddingLeft.ToTwips() / 15f, ValueOptionType.Pixel),
                right = ChartUtility.CreateValueOption(s.PaddingRight.ToTwips() / 15f, ValueOptionType.Pixel),
                top = ChartUtility.CreateValueOption(s.PaddingTop.ToTwips() / 15f, ValueOptionType.Pixel),
                bottom = ChartUtility.CreateValueOption(s.PaddingBottom.ToTwips() / 15f, ValueOptionType.Pixel)
            };
            return result;
        }

        public static TextDecorationOption GetTextDecorationOption(I.IStyle s)
        {
            // Flags come from substring matches on the lower-cased value, so one string naming
            // several decorations sets several flags.
            var result = new TextDecorationOption(null, null)
            {
                lineThrough = s.TextDecoration.ToLowerInvariant().Contains("linethrough"),
                underline = s.TextDecoration.ToLowerInvariant().Contains("underline"),
                overline = s.TextDecoration.ToLowerInvariant().Contains("overline")
            };
            return result;
        }
    }

    internal static class LineStyleHelper
    {
        /// <summary>
        /// strokeWidth always carries the real border width, but the dash pattern is scaled by that
        /// width only when fillExistingProperty is true and by 1 otherwise.
        /// </summary>
        public static StyleOption GetLineStyle(I.IStyle s, bool fillExistingProperty, string defaultBorderColor = "Black")
        {
            float width = GetBorderWidth(s);
            float strokeWidth = fillExistingProperty ? width : 1f;
            // Enum.Parse ignores case but throws if the border style name is not a
            // BorderDrawingStyle member.
            var style = (BorderDrawingStyle)Enum.Parse(typeof(BorderDrawingStyle), s.DefaultBorderStyle, true);

            // The stroke color prefers the style's border color, then defaultBorderColor, and is
            // null when both are empty.
            return new StrictCloneableOption(null, null)
            {
                stroke = string.IsNullOrEmpty(s.DefaultBorderColor) ? string.IsNullOrEmpty(defaultBorderColor) ? null : ChartUtility.CreateColorOption(defaultBorderColor) : ChartUtility.CreateColorOption(s.DefaultBorderColor),
                strokeWidth = width,
                strokeDasharray = GetDashArray(style, strokeWidth)
            };
        }

        private static float GetBorderWidth(I.IStyle s)
        {
            // A "none" border, in any case, has zero width; otherwise a 1pt border is 20 twips,
            // about 1.33 pixels.
            return s.DefaultBorderStyle.ToLower() == "none" ? 0 : s.DefaultBorderWidth.ToTwips() / 15f;
        }

        /// <summary>
        /// Dashes are four times the stroke width and gaps and dots one width; with width 2, Dash
        /// gives "8, 2" and DotDash "8, 2, 2, 2".
        /// </summary>
        public static string GetDashArray(BorderDrawingStyle style, double strokeWidth)
        {
            double bw = strokeWidth;
            double dw = bw * 4; //dash width
            switch (style)
            {
                case BorderDrawingStyle.Dot:
                    return string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}, {1}", bw, bw);
                case BorderDrawingStyle.Dash:
                    return string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}, {1}", dw, bw);
                case BorderDrawingStyle.DotDash:
                    return string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}, {1}, {2}, {3}", dw, bw, bw, bw);
                case BorderDrawingStyle.DotDotDash:
                    return string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}, {1}, {2}, {3}, {4}, {5}", dw, bw, bw, bw, bw, bw);
                default:
                    // Solid and every other style get "0", meaning no dash pattern.
                    return "0";
            }
        }
    }
}
