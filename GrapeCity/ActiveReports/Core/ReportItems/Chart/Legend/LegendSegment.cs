/*
 * Relates the value range between two legend ticks to the space their labels need.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendSegment
    {
        readonly LegendItem4 first;

        readonly LegendItem4 second;

        public LegendSegment(LegendItem4 from, LegendItem4 to)
        {
            first = from;
            second = to;
        }

        public double GetValueSpan()
        {
            return second.value - first.value;
        }

        /// <summary>
        /// Half of each label's extent in the orientation plus a fixed gap of 16: labels of 40 and
        /// 30 need 51, so values 0 and 100 give a density of about 1.96.
        /// </summary>
        public double GetRequiredLength()
        {
            return (second._sumSide() + first._sumSide()) / 2.0 + 16.0;
        }

        public double GetDensity()
        {
            return GetValueSpan() / GetRequiredLength();
        }
    }
}
