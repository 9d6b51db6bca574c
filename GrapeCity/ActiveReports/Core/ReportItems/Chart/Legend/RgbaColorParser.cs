/*
 * Turns a CSS color string into an RGBA color object. A color name is first resolved through the
 * named color table. The resulting text is then tried in order as transparent, as "#" hex, as
 * rgb(...) and as rgba(...). Anything unrecognised yields null. Channel values go to CssColor,
 * whose constructor clamps each of red, green and blue to 0–255.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class RgbaColorParser
    {
        /// <summary>
        /// Converts a rgb or named rgb color into a rgba color.
        /// </summary>
        /// <param name="colorCss">Rgb if color, or name of native color.</param>
        /// <returns>Rgba color.</returns>
        public static IRgbColor _buildRgbaNativeColorFromCss(string colorCss)
        {
            string colorText;

            // The table lookup runs twice: once as a test and again to take its value. When it
            // returns null, the input text is used as it stands.
            if (NamedColorTable._namedNativeColor._toCssRgbaColor(colorCss) != null)
            {
                colorText = NamedColorTable._namedNativeColor._toCssRgbaColor(colorCss);
            }
            else
            {
                colorText = colorCss;
            }

            // Empty text, "transparent" and the two listed hex values count as transparent here.
            // All of them map to black with alpha 0.
            if (ColorConverter2._isStringColorTransparent(StringUtil.toLowerCase(colorText)))
            {
                // "transparent" color has black color with 0% opacity
                return new CssColor(0, 0, 0, 0);
            }

            // Short hex doubles each digit, so "#f80" reads as ff, 88, 00, which is 255, 136, 0.
            // Lengths 5 and 6 give null. From length 7 up, only the first six digits are read, so
            // any trailing digits are ignored.
            if (StringUtil.indexOf(colorText, "#") == 0)
            {
                // #000 sample
                if (colorText.Length == 4)
                {
                    return new CssColor(
                        NumberUtil.parseInt(StringUtil.charAt(colorText, 1) + StringUtil.charAt(colorText, 1), 16),
                        NumberUtil.parseInt(StringUtil.charAt(colorText, 2) + StringUtil.charAt(colorText, 2), 16),
                        NumberUtil.parseInt(StringUtil.charAt(colorText, 3) + StringUtil.charAt(colorText, 3), 16), 1);
                }
                else if (colorText.Length >= 7)
                {
                    // #000000 sample
                    return new CssColor(
                        NumberUtil.parseInt(StringUtil.substr(colorText, 1, 2), 16),
                        NumberUtil.parseInt(StringUtil.substr(colorText, 3, 2), 16),
                        NumberUtil.parseInt(StringUtil.substr(colorText, 5, 2), 16), 1);
                }

                return null;
            }
            else if (StringUtil.indexOf(colorText, "rgb(") == 0 && StringUtil.indexOf(colorText, ResourceStrings.LookupString("", 62160)) == colorText.Length - 1)
            {
                // The function form needs its prefix at index 0 and the looked-up resource string
                // at the last index. The text between them is split on commas.
                List<string> parts;

                // rgb(0,0,0) sample
                parts = StringUtil.split(StringUtil.substring(colorText, 4, (double)(colorText.Length - 1)), ",");
                // Exactly three parts are required: "rgb(10,20,30)" gives 10, 20, 30 with alpha at
                // its default of 1. Any other count gives null.
                if (parts.Count == 3)
                {
                    return new CssColor(
                        NumberUtil.parseInt(parts[0], 10),
                        NumberUtil.parseInt(parts[1], 10),
                        NumberUtil.parseInt(parts[2], 10));
                }

                return null;
            }
            else if (StringUtil.indexOf(colorText, "rgba(") == 0 && StringUtil.indexOf(colorText, ResourceStrings.LookupString("", 62160)) == colorText.Length - 1)
            {
                // rgba(0,0,0,0.0) sample
                List<string> parts;
                parts = StringUtil.split(StringUtil.substring(colorText, 5, (double)(colorText.Length - 1)), ",");
                // Four parts are needed, and the fourth is parsed as a float, so "rgba(0,0,0,0.5)"
                // gives black at half opacity.
                if (parts.Count == 4)
                {
                    return new CssColor(
                        NumberUtil.parseInt(parts[0], 10),
                        NumberUtil.parseInt(parts[1], 10),
                        NumberUtil.parseInt(parts[2], 10),
                        NumberUtil.parseFloat(parts[3]));
                }

                return null;
            }
            else
            {
                return null;
            }
        }
    }
}
