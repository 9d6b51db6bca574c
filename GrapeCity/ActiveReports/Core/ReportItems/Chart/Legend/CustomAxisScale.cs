/*
 * Builds a linear axis scale where a caller-supplied minimum and maximum, plus lock flags, can
 * override the automatic range. The rangeUpdated flag, set by NeedsRangeUpdate, steers how later
 * steps pick the major unit and whether each bound skips nice rounding. Bounds are merged through
 * the calculator, and the calculator produces ticks only when both bounds are real numbers.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CustomAxisScale : LinearScale
    {
        private readonly double? customMin;
        private readonly double? customMax;
        private readonly bool minLocked;
        private readonly bool maxLocked;

        /// <summary>
        /// Holds the last result of NeedsRangeUpdate; until that first call it keeps the value set
        /// in the constructor.
        /// </summary>
        private bool rangeUpdated;

        public CustomAxisScale(double? customMin, double? customMax, bool minLocked, bool maxLocked, ILinearScaleCalculator scaleCalculator, ITickBuilder tickBuilder) : base(scaleCalculator, tickBuilder)
        {
            rangeUpdated = EmbeddedArrays.GetInt(0) != 0;
            this.customMin = customMin;
            this.customMax = customMax;
            this.minLocked = minLocked;
            this.maxLocked = maxLocked;
        }

        /// <summary>
        /// Stores the base decision in rangeUpdated and, when an update is due, pins whichever
        /// custom bounds are set over the computed ones; the later overrides read this flag, so
        /// this must run before them in each pass.
        /// </summary>
        protected override bool NeedsRangeUpdate()
        {
            rangeUpdated = base.NeedsRangeUpdate();
            if (rangeUpdated)
            {
                if (customMin.HasValue)
                {
                    LowerBound = customMin.Value;
                }
                if (customMax.HasValue)
                {
                    UpperBound = customMax.Value;
                }
            }
            return rangeUpdated;
        }

        protected override double CalculateMajorUnit(double range, double unit)
        {
            if (rangeUpdated)
            {
                // Splits unit into a mantissa and an exponent: each loop pass divides by the table
                // divisor, floors the result and adds the step to the exponent. The mantissa then
                // snaps down to the largest of the three table constants it reaches, scaled by the
                // table base raised to that exponent; a mantissa below all three keeps its divided
                // value.
                double exponent = EmbeddedArrays.GetDouble(0);
                for (; unit >= EmbeddedArrays.GetDouble(29); unit = MathHelper.floor(unit / EmbeddedArrays.GetDouble(29)))
                {
                    exponent += EmbeddedArrays.GetDouble(1);
                }

                if (unit >= EmbeddedArrays.GetDouble(28))
                {
                    unit = EmbeddedArrays.GetDouble(28) * MathHelper.pow(EmbeddedArrays.GetInt(6), exponent);
                }
                else if (unit >= EmbeddedArrays.GetDouble(24))
                {
                    unit = EmbeddedArrays.GetDouble(24) * MathHelper.pow(EmbeddedArrays.GetInt(6), exponent);
                }
                else if (unit >= EmbeddedArrays.GetDouble(1))
                {
                    unit = EmbeddedArrays.GetDouble(1) * MathHelper.pow(EmbeddedArrays.GetInt(6), exponent);
                }
            }
            // Without a range update, the unit reaches the base calculation unchanged.
            return base.CalculateMajorUnit(range, unit);
        }

        protected override double CalculateNiceMin(double value, double unit)
        {
            // Rounding of the lower bound is skipped whenever a custom minimum, a lock or a range
            // update applies, so a pinned minimum stays exact.
            if (!customMin.HasValue && !minLocked && !rangeUpdated)
            {
                return base.CalculateNiceMin(value, unit);
            }

            return value;
        }

        protected override double CalculateNiceMax(double value, double unit)
        {
            // Unlike the minimum, a range update alone does not skip rounding here; it does so
            // only when no major unit is known yet, that is, when the unit is NaN.
            if (!customMax.HasValue && !maxLocked)
            {
                if (NumberUtil.isNaN(_getMajorUnit()) && rangeUpdated)
                {
                    return value;
                }

                return base.CalculateNiceMax(value, unit);
            }

            return value;
        }

        protected override void UpdateMinMaxFromRange()
        {
            // The upper bound is set before the lower; both merged bounds must be present, since
            // reading Value of an empty nullable throws InvalidOperationException.
            IMinMax range = calculator.calculateCustomMinMax(new double?(LowerBound), new double?(UpperBound), customMin, customMax, minLocked, maxLocked);
            UpperBound = range.Maximum.Value;
            LowerBound = range.Minimum.Value;
        }

        protected override List<double> GenerateTicks(double? min, double? max, double majorUnit, double minorUnit)
        {
            List<double> ticks = new List<double>();
            // A missing or NaN bound yields an empty tick list instead of a calculator call.
            if (min.HasValue && !NumberUtil.isNaN(min) && max.HasValue && !NumberUtil.isNaN(max))
            {
                ticks = calculator.calculateTicks(min, max, majorUnit, minorUnit);
            }
            return ticks;
        }
    }
}
