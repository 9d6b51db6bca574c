/*
 * Supplies interval-scale arithmetic for a numeric chart axis: building ranges, widening them to
 * an origin, and producing major ticks, minor ticks and labels. The public generate methods first
 * pass the caller's units through ResolveMajorUnit or ResolveMinorUnit, which replace a unit that
 * would give too many steps across the range. The result then goes to a Build method that walks
 * from min towards max by that step. Major ticks and labels are rounded with toFixed and
 * parseFloat, while minor ticks are not.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LinearScaleCalculator : IIntervalScaleCalculator, ChartSeries3, IInterfaceQueryable
    {
        private double ResolveMajorUnit(double min, double max, double majorUnit)
        {
            double range = max - min;
            // When a positive unit would split the range into more steps than the limit at
            // constant index 78, the unit becomes the range divided by that limit, rounded up,
            // which keeps the step count within the limit. A zero or negative unit is returned
            // unchanged.
            if (majorUnit > EmbeddedArrays.GetDouble(0) && range / majorUnit > EmbeddedArrays.GetDouble(78))
                return MathHelper.ceil(new System.Nullable<double>(range / EmbeddedArrays.GetDouble(78)));
            return majorUnit;
        }

        private double ResolveMinorUnit(double min, double max, double majorUnit, double minorUnit)
        {
            double range = max - min;
            // A non-positive minor unit, or one whose step count stays within the limit at index
            // 79, passes through unchanged.
            if (!(minorUnit > EmbeddedArrays.GetDouble(0)) || !(range / minorUnit > EmbeddedArrays.GetDouble(79)))
                return minorUnit;
            // Otherwise the minor unit is rebuilt from the major unit, capped the same way as in
            // ResolveMajorUnit, times the factor at index 27.
            if (majorUnit > EmbeddedArrays.GetDouble(0) && range / majorUnit > EmbeddedArrays.GetDouble(78))
                return MathHelper.ceil(new System.Nullable<double>(range / EmbeddedArrays.GetDouble(78))) * EmbeddedArrays.GetDouble(27);
            return majorUnit * EmbeddedArrays.GetDouble(27);
        }

        private System.Collections.Generic.List<double> BuildLabels(
      double min,
      double max,
      double unit)
        {
            // The unit is floored at the constant at index 1 before it serves both as the step and
            // as the divisor for the digit count.
            if (unit < EmbeddedArrays.GetDouble(1))
                unit = EmbeddedArrays.GetDouble(1);
            System.Collections.Generic.List<double> doubleList = new System.Collections.Generic.List<double>();
            // Labels start at min rounded to the nearest whole number and stop at max rounded
            // down, so a fractional range end gets no label of its own. Each value is formatted to
            // a digit count derived from the unit, then parsed back to a double.
            for (double value = MathHelper.round(new System.Nullable<double>(min)); value <= MathHelper.floor(new System.Nullable<double>(max)); value += unit)
                ArrayExtensions.Append<double>(doubleList, NumberUtil.parseFloat(NumberExtensions.toFixed(value, new System.Nullable<double>(EmbeddedArrays.GetDouble(1) / unit))));
            return doubleList;
        }

        private System.Collections.Generic.List<double> BuildMajorTicks(
      double min,
      double max,
      double unit)
        {
            System.Collections.Generic.List<double> doubleList = new System.Collections.Generic.List<double>();
            // Ticks run from min to max inclusive with no floor on the unit, so the loop relies on
            // a positive unit to reach max. ResolveMajorUnit passes a non-positive unit through
            // unchanged.
            for (double value = min; value <= max; value += unit)
                ArrayExtensions.Append<double>(doubleList, NumberUtil.parseFloat(NumberExtensions.toFixed(value, new System.Nullable<double>(EmbeddedArrays.GetDouble(1) / unit))));
            return doubleList;
        }

        private System.Collections.Generic.List<double> BuildMinorTicks(
      double min,
      double max,
      double unit)
        {
            System.Collections.Generic.List<double> doubleList = new System.Collections.Generic.List<double>();
            // Minor tick values are appended as they accumulate, without the toFixed rounding the
            // major ticks get, so repeated addition can carry floating-point drift into the list.
            for (double value = min; value <= max; value += unit)
                ArrayExtensions.Append<double>(doubleList, value);
            return doubleList;
        }

        public IMinMax calculateMinMax(
      System.Nullable<double> min,
      System.Nullable<double> max)
        {
            // Both bounds pass through as given, including missing values; no padding or rounding
            // is applied.
            return new AxisRange(min, max);
        }

        public IMinMax calculateCustomMinMax(
      System.Nullable<double> min,
      System.Nullable<double> max,
      System.Nullable<double> customMin,
      System.Nullable<double> customMax)
        {
            IMinMax range = this.calculateMinMax(min, max);
            // Each custom bound overrides the computed one only when it has a value, so one side
            // can be fixed while the other stays as computed.
            if (customMin.HasValue)
                range.Minimum = customMin;
            if (customMax.HasValue)
                range.Maximum = customMax;
            return range;
        }

        public IMinMax adjustMinMaxByOrigin(double min, double max, double origin)
        {
            // A NaN origin leaves the range as it is. Otherwise only the side the origin lies
            // beyond is widened, e.g. min 5, max 20, origin 0 gives 0 to 20.
            if (!NumberUtil.isNaN(origin))
            {
                if (origin < min)
                    min = origin;
                else if (origin > max)
                    max = origin;
            }
            return new AxisRange(new System.Nullable<double>(min), new System.Nullable<double>(max));
        }

        public virtual double calculateMajorUnit(double min, double max)
        {
            // Returns the same constant whatever the range; subclasses can override it.
            return EmbeddedArrays.GetDouble(1);
        }

        public System.Collections.Generic.List<double> generateMajorTicks(
      double min,
      double max,
      double majorUnit)
        {
            return this.BuildMajorTicks(min, max, this.ResolveMajorUnit(min, max, majorUnit));
        }

        public System.Collections.Generic.List<double> generateMinorTicks(
      double min,
      double max,
      double majorUnit,
      double minorUnit)
        {
            return this.BuildMinorTicks(min, max, this.ResolveMinorUnit(min, max, majorUnit, minorUnit));
        }

        public System.Collections.Generic.List<double> generateLabels(
      double min,
      double max,
      double majorUnit)
        {
            return this.BuildLabels(min, max, this.ResolveMajorUnit(min, max, majorUnit));
        }

        public IMinMax calculateValueRange(double min, double max)
        {
            return new AxisRange(new System.Nullable<double>(min), new System.Nullable<double>(max));
        }

        /// <summary>
        /// Returns this instance only for the one name looked up from resources and null for any
        /// other, which makes it the fallback for the derived overrides.
        /// </summary>
        public virtual IInterfaceQueryable queryInterface(string name)
        {
            if (!(name == ResourceStrings.LookupString("", 58589)))
                return null;
            return this;
        }
    }
}
