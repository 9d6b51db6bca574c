/*
 * Reports the value range a reference band needs on its axis. It orders the band's start and end
 * into a maximum and a minimum. Each one is then set as a bound on the x or y axis only when
 * IsWithinLimits accepts it against the limits passed in.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ReferenceBandRangeProvider : IRangeCalculator
    {
        private readonly IReferenceBandOverlay overlay;

        /// <summary>
        /// An axis value of 0 writes minX and maxX, checked against a and b; any other axis writes
        /// minY and maxY, checked against c and d. For example, a start of 5 and an end of 2 give f
        /// = 5 and g = 2, whichever order they were given in. A bound that fails its check stays
        /// unset on the returned AxisBounds.
        /// </summary>
        public IRange2D getOverlayRange(System.Nullable<double> a = default(System.Nullable<double>), System.Nullable<double> b = default(System.Nullable<double>), System.Nullable<double> c = default(System.Nullable<double>), System.Nullable<double> d = default(System.Nullable<double>))
        {
            AxisBounds e = new AxisBounds();
            IAxisItem h = overlay._getReferenceBandOverlayOption();
            double f = MathHelper.Max(overlay._start(), overlay.End());
            double g = MathHelper.Min(overlay._start(), overlay.End());
            if (((int)h.axis == 0 ? 0 : 1) == 0)
            {
                if (IsWithinLimits(f, a, b))
                {
                    e.maxX = f;
                }

                if (IsWithinLimits(g, a, b))
                {
                    e.minX = g;
                }

                return e;
            }

            if (IsWithinLimits(f, c, d))
            {
                e.maxY = f;
            }

            if (IsWithinLimits(g, c, d))
            {
                e.minY = g;
            }

            return e;
        }

        public ReferenceBandRangeProvider(IReferenceBandOverlay a)
        {
            overlay = a;
        }

        /// <summary>
        /// The lower limit b is checked first, then a missing upper limit c, then a above c; the
        /// last return covers every remaining case. A null limit skips only its own test. Falling
        /// below b and exceeding c share one embedded result, while a missing c and the final case
        /// share the other.
        /// </summary>
        private bool IsWithinLimits(double a, System.Nullable<double> b, System.Nullable<double> c)
        {
            if (b.HasValue && a < b.Value)
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }

            if (!c.HasValue)
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }

            if (a > c.Value)
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }

            return EmbeddedArrays.GetInt(1) != 0;
        }
    }
}
