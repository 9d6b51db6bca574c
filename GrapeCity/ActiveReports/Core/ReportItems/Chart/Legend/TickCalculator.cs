/*
 * Produces evenly spaced tick values that cover a numeric range. The constructor checks that max
 * is not below min and that the interval is positive. _ticks calls GenerateTicks once and caches
 * the list, so a _setUnit after the first _ticks call does not change the ticks returned.
 * GenerateTicks uses the unit set through _setUnit if there is one; otherwise ComputeUnit picks a
 * power of ten times 1, 2, 5 or 10. Both the unit and each tick are rounded to a digit count from
 * GetPrecision, and ticks run from the multiple of the unit at or below min to the one at or above
 * max.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;

    using GrapeCity.ActiveReports.Core.ReportItems;
    using GrapeCity.DataVisualization.Chart;

    internal class TickCalculator
    {
        /// <summary>
        /// These are the geometric means of 5 and 10, 2 and 5, and 1 and 2 (sqrt(50), sqrt(10),
        /// sqrt(2)), so ComputeUnit snaps the ratio to the nearest of 1, 2, 5 or 10 on a
        /// logarithmic scale.
        /// </summary>
        private static readonly double TenStepThreshold;
        private static readonly double FiveStepThreshold;
        private static readonly double TwoStepThreshold;
        private readonly double _min;
        private readonly double _max;
        private readonly double _interval;
        /// <summary>
        /// Null means GenerateTicks computes the unit from the range and interval.
        /// </summary>
        private double? _unit;
        private List<double> _tickValues;
        public double? _getUnit()
        {
            return _unit;
        }

        public void _setUnit(double? unit)
        {
            _unit = unit;
        }

        /// <summary>
        /// Built on the first call and returned as the same list afterwards; a caller that modifies
        /// the list changes what every later call returns.
        /// </summary>
        public List<double> _ticks()
        {
            if (_tickValues == null)
            {
                _tickValues = GenerateTicks(MinValue(), MaxValue());
            }

            return _tickValues;
        }

        protected double MinValue()
        {
            return _min;
        }

        protected double MaxValue()
        {
            return _max;
        }

        protected double Interval()
        {
            return _interval;
        }

        /// <summary>
        /// Equal min and max are allowed and give a single tick; max below min, or an interval of
        /// zero or less, throws ChartErrorException.
        /// </summary>
        public TickCalculator(double min, double max, double interval)
        {
            if (max < min)
            {
                throw new ChartErrorException(ErrorCode.ErrMinGreaterThanMax, new object[] { max, min });
            }

            if (interval <= 0)
            {
                throw new ChartErrorException(ErrorCode.ErrIncorrectMinorIntervalValue, new object[] { interval });
            }

            _min = min;
            _max = max;
            _interval = interval;
        }

        /// <summary>
        /// Returns 0 for zero; otherwise counts how many times the value is multiplied by 10 while
        /// it stays between two embedded constants. GenerateTicks uses the count as the number of
        /// decimal digits kept by RoundTo.
        /// </summary>
        private double GetPrecision(double value)
        {
            if (value == 0)
            {
                return 0;
            }

            var precision = 0;
            while (EmbeddedArrays.GetDouble(25) < value && value < EmbeddedArrays.GetDouble(1))
            {
                value *= 10;
                precision++;
            }

            return precision;
        }

        protected List<double> GenerateTicks(double min, double max)
        {
            List<double> ticks;
            var unit = _getUnit();
            // Returning early here also keeps ComputeUnit from taking the logarithm of a zero
            // range.
            if (min == max)
            {
                ticks = new List<double> { min };
            }
            else
            {
                if (!unit.HasValue)
                {
                    unit = ComputeUnit(min, max, Interval());
                }

                var precision = GetPrecision(unit.Value);
                unit = RoundTo(unit.Value, precision);
                // Example with min 3, max 47 and unit 20: start is floor(0.15)*20 = 0 and end is
                // ceil(2.35)*20 = 60, giving ticks 0, 20, 40 and 60. Whole numbers are unchanged
                // by RoundTo, so the first tick may lie below min and the last above max.
                var start = Math.Floor(min / unit.Value) * unit.Value;
                var end = Math.Ceiling(max / unit.Value) * unit.Value;
                var tick = RoundTo(start, precision);
                ticks = new List<double>();
                // Each step re-rounds tick + unit, and the loop compares with the rounded end, so
                // binary drift from repeated addition neither builds up nor drops the last tick.
                while (tick <= RoundTo(end, precision))
                {
                    ticks.Add(tick);
                    tick = RoundTo(tick + unit.Value, precision);
                }
            }

            return ticks;
        }

        /// <summary>
        /// Formats the value with a fixed number of decimals and parses it back, which drops the
        /// fractional noise of binary doubles.
        /// </summary>
        private double RoundTo(double value, double digits)
        {
            return NumberUtil.parseFloat(NumberExtensions.toFixed(value, digits));
        }

        private double ComputeUnit(double min, double max, double interval)
        {
            if (max < min)
            {
                throw new ChartErrorException(ErrorCode.ErrMinGreaterThanMax, new object[] { max, min });
            }

            if (interval <= 0)
            {
                throw new ChartErrorException(ErrorCode.ErrIncorrectMinorIntervalValue, new object[] { interval });
            }

            // Example with min 0, max 100 and interval 7: range is about 14.29, the base-10 log
            // floor is 1, so unit is 10 and ratio is about 1.429. That is at least sqrt(2) (about
            // 1.414) but below sqrt(10), so the unit becomes 20.
            var range = (max - min) / interval;
            var unit = Math.Pow(10, Math.Floor(Math.Log(range) / MathHelper.LN10));
            var ratio = range / unit;
            if (ratio >= TenStepThreshold)
            {
                unit *= 10;
            }
            else if (ratio >= FiveStepThreshold)
            {
                unit *= 5;
            }
            else if (ratio >= TwoStepThreshold)
            {
                unit *= 2;
            }

            return unit;
        }

        static TickCalculator()
        {
            TenStepThreshold = Math.Sqrt(50);
            FiveStepThreshold = Math.Sqrt(10);
            TwoStepThreshold = Math.Sqrt(2);
        }
    }
}
