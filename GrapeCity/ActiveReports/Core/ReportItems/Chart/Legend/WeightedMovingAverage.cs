/*
 * Computes a linearly weighted moving average as a path. In each window the oldest value has
 * weight 1 and the newest has weight equal to the period. Each later window is updated from the
 * previous weighted sum and plain sum instead of being recomputed.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class WeightedMovingAverage : PeriodIndicatorBase
    {
        public WeightedMovingAverage(double? period) : base(period)
        {
        }
        public override IPointData Calculate(List<double> xValues, List<double> yValues)
        {
            if (xValues == null || yValues == null || xValues.Count != yValues.Count || xValues.Count == 0)
            {
                return new PathData(new List<double> { }, new List<double> { });
            }
            double count = period.Value;
            // The period is capped at one less than the point count, as in the simple average, and
            // too few points give an empty path.
            if (count > xValues.Count - 1)
                count = xValues.Count - 1;
            if (count <= 0)
            {
                return new PathData(new List<double> { }, new List<double> { });
            }
            double weightedSum = 0;
            double total = 0;
            for (int j = 0; j < count; j += 1)
            {
                double weight = j + 1;
                weightedSum += weight * ArrayExtensions.Get(yValues, j);
                total += ArrayExtensions.Get(yValues, j);
            }
            // The weights 1 to count add up to count(count+1)/2; for example, a window of 2 gives
            // 3.
            double weightTotal = count * (count + 1) / 2;
            List<double> resultX = new List<double> { ArrayExtensions.Get(xValues, count - 1) };
            List<double> resultY = new List<double> { weightedSum / weightTotal };
            for (double index = count; index < xValues.Count; index += 1)
            {
                // Sliding the window lowers each old weight by one, which subtracts the old plain
                // sum, and adds the new value at full weight. The plain sum is updated only
                // afterwards because this line needs its old value. With y values 1, 2, 3 and a
                // window of 2: first 5/3, then 5 + 2·3 - 3 = 8, giving 8/3.
                weightedSum = weightedSum + count * ArrayExtensions.Get(yValues, index) - total;
                total += ArrayExtensions.Get(yValues, index) - ArrayExtensions.Get(yValues, index - count);
                ArrayExtensions.Append(resultX, new[] { ArrayExtensions.Get(xValues, index) });
                ArrayExtensions.Append(resultY, new[] { weightedSum / weightTotal });
            }
            return new PathData(resultX, resultY);
        }
    }
}
