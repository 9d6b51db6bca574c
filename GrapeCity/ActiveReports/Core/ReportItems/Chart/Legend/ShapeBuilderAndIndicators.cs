/*
 * Turns data series into drawable lines and derived indicator series. ShapeBuilder maps paired x
 * and y values through the group's axis scale models into plot coordinates, using polar placement
 * for radial and polygonal axes, and returns a straight or smoothed polyline. Each indicator class
 * takes paired x and y lists and returns a PathData; null, unequal-length or empty input yields
 * empty lists rather than an error. The cumulative average and moving sum begin at the window's
 * last point, while the exponential average keeps every point.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ShapeBuilder
    {
        /// <summary>
        /// Returns null when either list is null or their lengths differ. A point is dropped when
        /// its scaled value comes back null on either axis, so the polyline may hold fewer points
        /// than the input.
        /// </summary>
        public static IPolylineShape2 _visualize(CartesianGroupView view, List<double> xValues,
            List<double> yValues, bool? smooth = null)
        {
            if (xValues == null || yValues == null)
            {
                return null;
            }
            if (xValues.Count != yValues.Count)
            {
                return null;
            }
            var horAxis = new List<double>();
            IAxisView horiz = view._horizontalAxisView(), vert = view._verticalAxisView();
            var vertAxisValues = new List<double>();
            // With swapped axes the lists trade roles, so the original y values are scaled on the
            // horizontal axis and the original x values on the vertical one.
            if (view._getSwapAxes())
            {
                var t = xValues;
                xValues = yValues;
                yValues = t;
            }
            var y = view._getCartesianPlotView()._getAxisMode();
            // For radial and polygonal modes, the vertical-axis value serves as the angle and the
            // horizontal-axis value as the radius, offset from the view centre; e.g. radius 10 at
            // angle 0 lands at (CenterX + 10, CenterY).
            if (y == AxisMode.Radial || y == AxisMode.Polygonal)
            {
                for (int i = 0; i < xValues.Count; i++)
                {
                    var d = vert._scaleModel._value(ArrayExtensions.Get(yValues, i));
                    var d1 = horiz._scaleModel._value(ArrayExtensions.Get(xValues, i));
                    if (d != null && d1 != null)
                    {
                        ArrayExtensions.Append(horAxis, new[] { (double)d1 * MathHelper.cos(d) + view.CenterX() });
                        ArrayExtensions.Append(vertAxisValues, new[] { (double)d1 * MathHelper.sin(d) + view.CenterY() });
                    }
                }
            }
            else
            {
                for (int i = 0; i < xValues.Count; i++)
                {
                    var d = horiz._scaleModel._value(ArrayExtensions.Get(xValues, i));
                    var d1 = vert._scaleModel._value(ArrayExtensions.Get(yValues, i));
                    if (d != null && d1 != null)
                    {
                        ArrayExtensions.Append(horAxis, new[] { (double)d });
                        ArrayExtensions.Append(vertAxisValues, new[] { (double)d1 });
                    }
                }
            }
            // A null smooth always yields straight segments. Otherwise smoothing applies when
            // smooth is true or fewer than 39 points survived scaling, so 10 kept points with
            // smooth false are still smoothed.
            if (smooth != null && (smooth.Value || horAxis.Count < 39))
            {
                return new PolylineShape(BuildSmoothPoints(horAxis, vertAxisValues), null);
            }

            var s = new List<IPoint2>();
            for (int i = 0; i < horAxis.Count; i++)
            {
                ArrayExtensions.Append(s, new IPoint2[] { GeometryFactory.buildPoint(ArrayExtensions.Get(horAxis, i), ArrayExtensions.Get(vertAxisValues, i)) });
            }
            return new PolylineShape(s, null);
        }
        /// <summary>
        /// Lets SeriesAreaShape produce the smoothed coordinate lists, then pairs them into points,
        /// taking as many pairs as MathHelper.hux gives for the two list lengths.
        /// </summary>
        private static List<IPoint2> BuildSmoothPoints(List<double> xs, List<double> ys)
        {
            var result = new List<IPoint2>();
            SeriesAreaShape z = new SeriesAreaShape(xs, ys, null, null);
            List<double> x, y;
            x = z._xs;
            y = z._ys;
            var n = MathHelper.hux(x.Count, y.Count);
            for (int i = 0; i < n; i++)
            {
                ArrayExtensions.Append(result, new IPoint2[] { GeometryFactory.buildPoint(ArrayExtensions.Get(x, i), ArrayExtensions.Get(y, i)) });
            }

            return result;
        }
    }
    internal class CumulativeAverageIndicator : PeriodIndicatorBase
    {
        public CumulativeAverageIndicator(double? period) : base(period)
        {
        }

        public override IPointData Calculate(List<double> xValues, List<double> yValues)
        {
            if (xValues == null || yValues == null || xValues.Count != yValues.Count || !(xValues.Count > 0))
            {
                return new PathData(new List<double>(), new List<double>());
            }
            // The window defaults to the last index and is capped there, so a period of 100 on 5
            // points becomes 4. A window of zero or less, which includes any single-point series,
            // returns empty lists.
            double i = xValues.Count - 1;
            if (period != null) i = period.Value;
            if (i > xValues.Count - 1) i = xValues.Count - 1;
            if (i <= 0)
            {
                return new PathData(new List<double>(), new List<double>());
            }
            // The first output point sits at the window's last x and holds the mean of the first i
            // y values. Each later point extends this to a running mean over all values from index
            // 0 through j.
            var resultX = new List<double> { ArrayExtensions.Get(xValues, i - 1) };
            var resultY = new List<double> { AverageOfFirst(yValues, i) };
            var y = ArrayExtensions.Get(resultY, 0);
            for (var j = i; j < xValues.Count; j += 1)
            {
                ArrayExtensions.Append(resultX, new[] { ArrayExtensions.Get(xValues, j) });
                // Incremental mean update that avoids re-summing: with y = 2, 4, 6, 8 and period 2
                // the outputs are 3, then 3 + (6 - 3) / 3 = 4, then 4 + (8 - 4) / 4 = 5.
                y += (ArrayExtensions.Get(yValues, j) - y) / (j + 1);
                ArrayExtensions.Append(resultY, new[] { y });
            }
            return new PathData(resultX, resultY);
        }

        private double AverageOfFirst(List<double> values, double i)
        {
            var sum = 0.0;
            for (int j = 0; j < i; j++)
                sum += ArrayExtensions.Get(values, j);
            return sum / i;
        }
    }
    /// <summary>
    /// Base for the indicators; queryInterface answers null for every name, so no extra interfaces
    /// are exposed through it.
    /// </summary>
    internal abstract class IndicatorBase : IInterfaceQueryable
    {
        public abstract IPointData Calculate(List<double> xValues, List<double> yValues);

        public IInterfaceQueryable queryInterface(string name)
        {
            return null;
        }
    }
    internal class ExponentialAverageIndicator : PeriodIndicatorBase
    {
        public ExponentialAverageIndicator() : base(null)
        {

        }
        public override IPointData Calculate(List<double> xValues, List<double> yValues)
        {
            if (xValues == null || yValues == null || xValues.Count != yValues.Count || !(xValues.Count > 0))
            {
                return new PathData(new List<double>(), new List<double>());
            }
            // The smoothing factor comes from the whole series length rather than a period, which
            // is why the constructor passes no period; e.g. 3 points give f = 0.5, and y = 10, 20,
            // 30 become 10, 15, 22.5.
            var f = 2.0 / (xValues.Count + 1);
            var x = new List<double> { ArrayExtensions.Get(xValues, 0) };
            var y = new List<double> { ArrayExtensions.Get(yValues, 0) };
            var avg = ArrayExtensions.Get(yValues, 0);
            // The output keeps one point per input, seeded with the first value unchanged.
            for (int i = 1; i < xValues.Count; i += 1)
            {
                avg = f * ArrayExtensions.Get(yValues, i) + (1 - f) * avg;
                ArrayExtensions.Append(x, new[] { ArrayExtensions.Get(xValues, i) });
                ArrayExtensions.Append(y, new[] { avg });
            }
            return new PathData(x, y);
        }
    }
    internal class MovingSumIndicator : PeriodIndicatorBase
    {
        public MovingSumIndicator(double? period) : base(period)
        {
        }

        public override IPointData Calculate(List<double> xValues, List<double> yValues)
        {
            if (xValues == null || yValues == null || xValues.Count != yValues.Count || !(xValues.Count > 0))
            {
                return new PathData(new List<double>(), new List<double>());
            }
            // Uses the same window rules as the cumulative average: the window defaults to and is
            // capped at the last index, and a window of zero or less gives empty lists.
            double i = xValues.Count - 1;
            if (period != null) i = period.Value;
            if (i > xValues.Count - 1) i = xValues.Count - 1;
            if (i <= 0)
            {
                return new PathData(new List<double>(), new List<double>());
            }
            var resultX = new List<double> { ArrayExtensions.Get(xValues, i - 1) };
            var resultY = new List<double> { SumOfFirst(yValues, i) };
            var y = ArrayExtensions.Get(resultY, 0);
            for (var j = i; j < xValues.Count; j += 1)
            {
                ArrayExtensions.Append(resultX, new[] { ArrayExtensions.Get(xValues, j) });
                // Slides the window by adding the value entering and subtracting the one i places
                // back; with y = 1, 2, 3, 4 and period 2 the sums are 3, 5, 7 at x indices 1, 2,
                // 3.
                y += ArrayExtensions.Get(yValues, j) - ArrayExtensions.Get(yValues, j - i);
                ArrayExtensions.Append(resultY, new[] { y });
            }
            return new PathData(resultX, resultY);
        }

        private double SumOfFirst(List<double> values, double i)
        {
            var sum = 0.0;
            for (int j = 0; j < i; j++)
                sum += ArrayExtensions.Get(values, j);
            return sum;
        }
    }
}
