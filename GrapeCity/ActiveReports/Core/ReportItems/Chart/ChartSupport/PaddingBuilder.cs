/*
 * Builds padding options from up to four optional side values, passing each given value through
 * PixelUnits._pixelValueOption and leaving omitted sides unset.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class PaddingBuilder
    {
        public static PaddingOptions _buildPadding(double? left = null, double? top = null, double? right = null, double? bottom = null)
        {
            PaddingOptions padding = new PaddingOptions();
            // A null argument skips its side, so that side keeps the new object's default; passing
            // only top = 4 sets top alone.
            if (left != null)
            {
                padding.left = PixelUnits._pixelValueOption((double)left, null);
            }
            if (top != null)
            {
                padding.top = PixelUnits._pixelValueOption((double)top, null);
            }
            if (right != null)
            {
                padding.right = PixelUnits._pixelValueOption((double)right, null);
            }
            if (bottom != null)
            {
                padding.bottom = PixelUnits._pixelValueOption((double)bottom, null);
            }

            return padding;
        }
    }
}
