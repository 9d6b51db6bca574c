/*
 * Computes a simple moving average as a path of points. The first point averages the first
 * period's y values. Each later point slides the window by one, adding the incoming value and
 * dropping the outgoing one instead of summing the window again.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MovingAverage : PeriodIndicatorBase
    {
        public MovingAverage(double? period) : base(period)
        {
        }
        public override IPointData Calculate(List<double> xValues, List<double> yValues)
        {
            if (xValues == null || yValues == null || xValues.Count != yValues.Count || xValues.Count == 0)
            {
                return new PathData(new List<double> { }, new List<double> { });
            }
            // The period is capped at one less than the point count, so 3 points with period 5 use
            // a window of 2; a single point gives 0 and an empty path.
            double count = period.Value;
            if (count > xValues.Count - 1)
                count = xValues.Count - 1;
            if (count <= 0)
            {
                return new PathData(new List<double> { }, new List<double> { });
            }
            // Each average is placed at the x of the last point in its window.
            List<double> resultX = new List<double> { ArrayExtensions.Get(xValues, count - 1) };
            List<double> resultY = new List<double> { Average(yValues, count) };
            double current = ArrayExtensions.Get(resultY, 0);
            for (double index = count; index < xValues.Count; index += 1)
            {
                ArrayExtensions.Append(resultX, new[] { ArrayExtensions.Get(xValues, index) });
                // For example, with y values 1, 2, 3, 4 and a window of 2, the first average is
                // 1.5, then 1.5 + (3 - 1) / 2 = 2.5, then 2.5 + (4 - 2) / 2 = 3.5.
                current += (ArrayExtensions.Get(yValues, index) - ArrayExtensions.Get(yValues, index - count)) / count;
                ArrayExtensions.Append(resultY, new[] { current });
            }
            return new PathData(resultX, resultY);
        }
        private double Average(List<double> values, double count)
        {
            double sum = 0;
            for (int index = 0; index < count; index += 1)
            {
                sum += ArrayExtensions.Get(values, index);
            }
            return sum / count;
        }
    }
}
