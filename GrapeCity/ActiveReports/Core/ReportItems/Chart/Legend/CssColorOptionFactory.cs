/*
 * Wraps a CSS color string in a new ColorValue2 by setting its color after construction.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CssColorOptionFactory
    {
        public static IColorFill _buildCssColorOptionFromCss(string css)
        {
            return new ColorValue2(default(JsonElement?), default(bool?), null) {color = css};
        }
    }
}
