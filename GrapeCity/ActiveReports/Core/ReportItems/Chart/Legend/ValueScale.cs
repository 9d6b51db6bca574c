/*
 * Normalises values into the range between a data set's minimum and maximum, mapping min to 0 and
 * max to 1, or maps such fractions back when inverted. FromValues scans the values once to find
 * the bounds and mean. Invert returns a new scale with the direction flipped and leaves the
 * original unchanged.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ValueScale : ChartElement
    {
        private double _max;
        private double _min;
        private double _mean;
        private bool _isInvert;
        public double Max
        {
            get { return _max; }
            private set { _max = value; }
        }
        public double Min
        {
            get { return _min; }
            private set { _min = value; }
        }
        public double Mean
        {
            get { return _mean; }
            private set { _mean = value; }
        }
        public bool isInvert
        {
            get { return _isInvert; }
            private set { _isInvert = value; }
        }
        public string TypeName()
        {
            return ResourceStrings.LookupString("", 63339);
        }
        protected ValueScale(double min, double max, double mean, bool isInvert)
        {
            this.Max = max;
            this.Min = min;
            this.isInvert = isInvert;
            this.Mean = mean;
        }
        public static ValueScale FromValues(List<double?> values)
        {
            // Returns null for a null or empty list.
            if (values == null || values.Count == 0)
            {
                return null;
            }
            // The bounds start from the first value, or from 0 if it is null. Null entries add 0
            // to the sum yet still count in the divisor, so 2, null, 4 has mean 2.
            var min = ArrayExtensions.Get(values, 0) != null ? (double)ArrayExtensions.Get(values, 0) : 0d;
            var max = min;
            var sum = 0d;
            foreach (var value in values)
            {
                sum += value != null ? (double)value : 0d;
                max = MathHelper.max(new double?[] { value, max });
                min = MathHelper.min(new double?[] { value, min });
            }
            // A flat series would make Max - Min zero in iNormalize, so the range is reset to
            // 0..1; e.g. when all values are 3, the value 3 maps to 3.
            if (max == min)
            {
                max = 1d;
                min = 0d;
            }

            return new ValueScale(min, max, sum / values.Count, false);
        }
        /// <summary>
        /// Null or NaN input gives null. Otherwise, with Min 2 and Max 6 a value of 4 becomes 0.5,
        /// and an inverted scale turns 0.5 back into 4.
        /// </summary>
        public double? Evaluate(double? value)
        {
            if (value != null && !NumberUtil.isNaN(value))
            {
                return isInvert
                    ? iUnNormalize((double)value)
                    : iNormalize((double)value);
            }
            return null;
        }
        public ValueScale Invert()
        {
            return new ValueScale(Min, Max, Mean, !isInvert);
        }

        private double iNormalize(double val)
        {
            return (val - Min) / (Max - Min);
        }

        private double iUnNormalize(double val)
        {
            return val * (Max - Min) + Min;
        }

        public FormulaTerm expression()
        {
            return null;
        }
    }
}
