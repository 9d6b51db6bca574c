/*
 * Converts colors to hex strings and back, and reads a null or empty string as transparent.
 */
using System;
using System.Drawing;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class ColorConverter
    {
        public static string ToRgbString(Color color)
        {
            // A color that is not fully opaque keeps its alpha first, so red at A=128 gives
            // "#80FF0000"; an opaque color gives "#RRGGBB".
            if (color.A != 255)
                return String.Format("#{0:X8}", color.ToArgb());

            return String.Format("#{0:X2}{1:X2}{2:X2}", color.R, color.G, color.B);
        }

        public static Color ToColor(string value)
        {
            if (string.IsNullOrEmpty(value))
                return Color.Transparent;

            return GrapeCity.ActiveReports.Rdl.Tools.ColorTranslator.FromHtml(value);
        }
    }
}
