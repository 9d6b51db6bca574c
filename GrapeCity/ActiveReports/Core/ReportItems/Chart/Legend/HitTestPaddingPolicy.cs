/*
 * Supplies the hit-test tolerance for strokes: a fixed 1 for thin or missing strokes, otherwise
 * half the stroke width.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class HitTestPaddingPolicy : IHitTestPadding
    {
        // methods
        public double _getHitTestPadding(double? strokeWidth)
        {
            double width = HashHelper._toNonNullNumber(strokeWidth, 0E+00);
            // A null width counts as 0, so it gives 1. A width of 4 gives 1, and a width of 20
            // gives 10.
            if (!(width > 108E-01))
            {
                return 1E+00;
            }
            return width / 2.0;
        }

        public HitTestPaddingPolicy()
        {

        }

        public static readonly HitTestPaddingPolicy _defaultPolicy = new HitTestPaddingPolicy();

    }
}
