/*
 * Converts a report style's font and padding settings into chart text options: color and family as
 * given, size in points, parsed font style and weight, decoration flags, writing mode, and
 * paddings in pixels.
 */
using System;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using FontStyle = GrapeCity.DataVisualization.Chart.FontStyle;
using FontWeight = GrapeCity.ActiveReports.PageReportModel.FontWeight;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class TextStyleFactory
    {
        public static TextStyleOptions GetTextStyle(IStyle style)
        {
            FontStyle fontStyle;
            // Font style parsing ignores case; a name that does not parse leaves fontStyle at the
            // enum's zero value.
            Enum.TryParse(style.FontStyle, true, out fontStyle);

            FontWeight fontWeight;
            // Unlike the line above, this parse is case-sensitive, and a failure likewise leaves
            // the zero value.
            Enum.TryParse(style.FontWeight, out fontWeight);

            // Only "tb-rl", in any letter case, gives vertical right-to-left text; every other
            // mode is horizontal.
            var writingMode = string.Equals(style.WritingMode, "tb-rl", StringComparison.InvariantCultureIgnoreCase) ? TextWritingMode.VerticalRightToLeft : TextWritingMode.Horizontal;

            // Font sizes under 1 point are left null, so 10pt becomes "10pt" while 0.5pt sets no
            // size at all.
            return new TextStyleOptions
            {
                color = style.Color,
                fontFamily = style.FontFamily,
                fontSize = style.FontSize.ToPoints() < 1 ? null : style.FontSize.ToPoints() + "pt",
                fontStyle = fontStyle,
                fontWeight = ToFontWeightString(fontWeight),
                textDecoration = TextStyleFactory.GetTextDecorationOption(style),
                writingMode = writingMode,
            };
        }

        /// <summary>
        /// Default becomes W400 and Heavy becomes Black. The enum's numeric value is then returned
        /// as text.
        /// </summary>
        private static string ToFontWeightString(FontWeight fontWeight)
        {
            if (fontWeight == FontWeight.Default)
                fontWeight = FontWeight.W400;
            if (fontWeight == FontWeight.Heavy)
                fontWeight = FontWeight.Black;
            return ((int)fontWeight).ToString();
        }

        public static PaddingOptions GetPaddings(IStyle style)
        {
            // Each side is converted from twips at 15 twips per pixel, so 3pt of padding (60
            // twips) becomes 4 px.
            return new PaddingOptions
            {
                left = ChartHelpers.CreateValueOption(style.PaddingLeft.ToTwips() / 15.0f, ValueOptionType.Pixel),
                right = ChartHelpers.CreateValueOption(style.PaddingRight.ToTwips() / 15.0f, ValueOptionType.Pixel),
                top = ChartHelpers.CreateValueOption(style.PaddingTop.ToTwips() / 15.0f, ValueOptionType.Pixel),
                bottom = ChartHelpers.CreateValueOption(style.PaddingBottom.ToTwips() / 15.0f, ValueOptionType.Pixel)
            };
        }

        /// <summary>
        /// Each flag is a case-insensitive substring test, so "Underline LineThrough" sets
        /// underline and lineThrough but not overline.
        /// </summary>
        public static TextDecorationOptions GetTextDecorationOption(IStyle style)
        {
            return new TextDecorationOptions
            {
                lineThrough = style.TextDecoration.ToLowerInvariant().Contains("linethrough"),
                underline = style.TextDecoration.ToLowerInvariant().Contains("underline"),
                overline = style.TextDecoration.ToLowerInvariant().Contains("overline"),
            };
        }
    }
}
