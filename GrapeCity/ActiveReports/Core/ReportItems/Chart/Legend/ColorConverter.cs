/*
 * Converts System.Drawing colors to hex color strings and back; an empty input becomes
 * transparent, and parsing is passed to the report color translator.
 */
using System.Drawing;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class ColorConverter
    {
        public static string ToRgbString(Color color)
        {
            if (color.A == 255)
            {
                return $"#{color.R:X2}{color.G:X2}{color.B:X2}";    
            }
            // A color that is not fully opaque keeps its alpha first: red at alpha 128 gives
            // ToArgb 0x80FF0000 and the string "#80FF0000".
            return $"#{color.ToArgb():X8}";
        }
        public static Color ToColor(string value)
        {
            if (!string.IsNullOrEmpty(value))
            {
                return GrapeCity.ActiveReports.Rdl.Tools.ColorTranslator.FromHtml(value);
            }
            return Color.Transparent;
        }
    }
}
