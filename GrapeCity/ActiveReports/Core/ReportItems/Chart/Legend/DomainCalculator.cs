/*
 * Computes the data range, as a min and a max, of a chart dimension for axis scaling. Without an
 * encoding definition the range has null at both ends. Ordinal dimensions span positions 1 to the
 * number of values. Other scale types take the smallest and largest non-null values, and
 * logarithmic scales consider only positive ones.
 */
using System.Linq;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DomainCalculator
    {
        /// <summary>
        /// Ordinal positions start at 1, so three values give the range 1 to 3.
        /// </summary>
        public const int __ORDINALDIMENSION_INDEXBASE__ = 1;
        public static IMinMax _calculateDomain(IDimension dimension)
        {
            double? min = default(double?);
            double? max = default(double?);
            if (dimension._getDefinition()._getEncodingDefinition() == null)
            {
                return new AxisRange(min, max);
            }
            if (dimension._getDefinition()._getDefaultScaleType() != cuq.ordinal)
            {
                List<double> values = new List<double>();
                foreach (IDimensionValue dimensionValue in dimension._dimensionValues())
                {
                    double? value = dimensionValue._value();
                    if (value.HasValue)
                    {
                        ArrayExtensions.Append(values, new double[] { value.Value });
                    }
                }

                // These stay null when no dimension value has a number, which gives a range with
                // null ends.
                double? valuesMin = null;
                double? valuesMax = null;
                if (values.Count > 0)
                {
                    if (dimension._getDefinition()._getDefaultScaleType() == cuq.logarithmic)
                    {
                        // Zero and negative values can't be placed on a log scale, so they are
                        // dropped first; values -2, 0, 5 and 40 yield 5 and 40.
                        valuesMin = HashHelper._findMinValue(ArrayExtensions.filter(values, (double v) => v > 0));
                        valuesMax = HashHelper._findMaxValue(ArrayExtensions.filter(values, (double v) => v > 0));
                    }
                    else
                    {
                        valuesMin = HashHelper._findMinValue(values);
                        valuesMax = HashHelper._findMaxValue(values);
                    }
                }

                // min and max start out null, so these checks take the computed values as they
                // are.
                if (!min.HasValue || valuesMin < min)
                {
                    min = valuesMin;
                }
                if (!max.HasValue || valuesMax > max)
                {
                    max = valuesMax;
                }
            }
            else
            {
                double first = __ORDINALDIMENSION_INDEXBASE__;
                // The last position equals the value count; four values give 1 to 4.
                double last = dimension._dimensionValues().Count;
                if (!min.HasValue || first < min)
                {
                    min = first;
                }
                if (!max.HasValue || last > max)
                {
                    max = last;
                }
            }
            return new AxisRange(min, max);
        }
    }
}
