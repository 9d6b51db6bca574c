/*
 * Builds a legend padding box from optional per-side numbers, converting each supplied number to a
 * pixel value option.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.Json;

    internal class PaddingBuilder
    {
        /// <summary>
        /// Sides passed as null are not assigned and keep what a new BoxSpacing holds; for example,
        /// _buildPadding(top: 4) sets only top, to a 4-pixel option.
        /// </summary>
        public static BoxSpacing _buildPadding(double? left = null, double? top = null, double? right = null, double? bottom = null)
        {
            var padding = new BoxSpacing();
            // Each side is checked on its own, so any subset can be given.
            if (left != null)
            {
                padding.left = ValueOptionFactory._pixelValueOption(left.Value);
            }
            if (top != null)
            {
                padding.top = ValueOptionFactory._pixelValueOption(top.Value);
            }
            if (right != null)
            {
                padding.right = ValueOptionFactory._pixelValueOption(right.Value);
            }
            if (bottom != null)
            {
                padding.bottom = ValueOptionFactory._pixelValueOption(bottom.Value);
            }

            return padding;
        }
    }
}
