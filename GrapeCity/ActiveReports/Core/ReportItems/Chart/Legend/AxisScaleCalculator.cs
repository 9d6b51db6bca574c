/*
 * Computes the value range and tick positions for a linear chart axis. calculateCustomMinMax
 * merges the data bounds from calculateMinMax with optional user bounds through the three
 * calculateRangeWithCustom* helpers. calculateMajorUnit picks a rounded step using
 * calculatePrecisionPower and the two nice-value rounders. calculateNiceMin and calculateNiceMax
 * snap bounds to that step, and calculateTicks walks between them. Every threshold, rounding
 * candidate and list index comes from EmbeddedArrays. The class has no instance fields, so results
 * depend only on the arguments and on any overrides of its virtual members.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisScaleCalculator : ILinearScaleCalculator, IAxisScalePolicy, IInterfaceQueryable
    {
        #region 动态数据政策helper
        /// <summary>
        /// Returns the decimal exponent of x: log(x)/LN10 is log10(x), truncated toward the index-0
        /// constant (floor at or above it, ceil below). The exponent is then bumped by one step
        /// when x, scaled down by that power of the index-29 base, falls below the index-26
        /// threshold.
        /// </summary>
        double calculatePrecisionPower(double x)
        {
            double z = default(double);
            // Non-positive and NaN inputs short-circuit here, so the logarithm below only sees
            // values above the index-0 constant.
            if (x <= EmbeddedArrays.GetDouble(0) || NumberUtil.isNaN(x)) {
                return EmbeddedArrays.GetDouble(0);
            }
            double a = MathHelper.log(x) / MathHelper.LN10;
            if (a >= EmbeddedArrays.GetDouble(0)) {
                z = MathHelper.floor(a);
            } else {
                z = MathHelper.ceil(a);
            }
            if (x / MathHelper.pow(EmbeddedArrays.GetDouble(29), z) < EmbeddedArrays.GetDouble(26)) {
                z += EmbeddedArrays.GetDouble(1);
            }
            return z;
        }

        /// <summary>
        /// Scales |x| by the base raised to precisionPower, snaps the quotient to a candidate
        /// multiplier, and rescales the result by the same power. The index-29 base is the fallback
        /// when no threshold matches.
        /// </summary>
        double calculateNiceValue(double x, double precisionPower, bool ge)
        {
            if (x == EmbeddedArrays.GetDouble(0)) {
                return x;
            }
            if (x < EmbeddedArrays.GetDouble(0)) {
                x = -x;
            }
            double y = x / MathHelper.pow(EmbeddedArrays.GetDouble(29), precisionPower);
            double nice = EmbeddedArrays.GetDouble(29);
            // With ge set, strict comparisons against the index-45, 26, 75 and 76 thresholds pick
            // the candidate. Otherwise the quotient rounds up to the first of the index-1, 24 or
            // 28 candidates that is not below it.
            if (ge) {
                if (y < EmbeddedArrays.GetDouble(45)) {
                    nice = EmbeddedArrays.GetDouble(1);
                } else if (y < EmbeddedArrays.GetDouble(26)) {
                    nice = EmbeddedArrays.GetDouble(24);
                } else if (y < EmbeddedArrays.GetDouble(75)) {
                    nice = EmbeddedArrays.GetDouble(32);
                } else if (y < EmbeddedArrays.GetDouble(76)) {
                    nice = EmbeddedArrays.GetDouble(28);
                }
            } else if (y <= EmbeddedArrays.GetDouble(1)) {
                nice = EmbeddedArrays.GetDouble(1);
            } else if (y <= EmbeddedArrays.GetDouble(24)) {
                nice = EmbeddedArrays.GetDouble(24);
            } else if (y <= EmbeddedArrays.GetDouble(28)) {
                nice = EmbeddedArrays.GetDouble(28);
            }
            return nice * MathHelper.pow(EmbeddedArrays.GetDouble(29), precisionPower);
        }

        /// <summary>
        /// Works like the non-ge branch of calculateNiceValue, but derives its own exponent as
        /// floor(log10|x|) instead of taking one from the caller.
        /// </summary>
        double calculateNiceUpperValue(double x)
        {
            if (x == EmbeddedArrays.GetDouble(0)) {
                return x;
            }
            if (x < EmbeddedArrays.GetDouble(0)) {
                x = -x;
            }
            double y = MathHelper.floor(MathHelper.log(x) / MathHelper.LN10);
            double c = x / MathHelper.pow(EmbeddedArrays.GetDouble(29), y);
            double z = EmbeddedArrays.GetDouble(29);
            if (c <= EmbeddedArrays.GetDouble(1)) {
                z = EmbeddedArrays.GetDouble(1);
            } else if (c <= EmbeddedArrays.GetDouble(24)) {
                z = EmbeddedArrays.GetDouble(24);
            } else if (c <= EmbeddedArrays.GetDouble(28)) {
                z = EmbeddedArrays.GetDouble(28);
            }
            return z * MathHelper.pow(EmbeddedArrays.GetDouble(29), y);
        }

        /// <summary>
        /// a is the custom minimum and b the data maximum. When b lies below a positive-side a, the
        /// returned pair becomes [index-0 constant, a], with the custom value as the top. The bge
        /// flag decides whether origMax or b is kept as the upper bound.
        /// </summary>
        List<double> calculateRangeWithCustomMin(double a, double b, bool bge, double origMin, double origMax)
        {
            double cMin = origMin, cMax = default(double);
            if (a > EmbeddedArrays.GetDouble(0)) {
                cMax = origMax;
                if (b <= EmbeddedArrays.GetDouble(0)) {
                    cMin = EmbeddedArrays.GetDouble(0);
                    cMax = a;
                } else if (a < b) {
                    cMin = a;
                    cMax = bge ? cMax : b;
                } else {
                    cMin = EmbeddedArrays.GetDouble(0);
                    cMax = a;
                }
            } else if (a == EmbeddedArrays.GetDouble(0)) {
                // A custom minimum equal to the index-0 constant yields the fixed pair read from
                // indices 62 and 27, whatever the data is.
                cMin = EmbeddedArrays.GetDouble(62);
                cMax = EmbeddedArrays.GetDouble(27);
            } else if (b <= a && a < EmbeddedArrays.GetDouble(0)) {
                cMin = a;
                cMax = EmbeddedArrays.GetDouble(0);
            } else {
                cMin = a;
                cMax = bge ? cMax : b;
            }
            return new List<double>()
            {
                cMin, cMax,
            };
        }

        /// <summary>
        /// Mirror of calculateRangeWithCustomMin. a is the custom maximum and b the data minimum,
        /// and bge decides whether origMin or b survives as the lower bound.
        /// </summary>
        List<double> calculateRangeWithCustomMax(double a, double b, bool bge, double origMin, double origMax)
        {
            double cMin = origMin, cMax = default(double);
            if (a < EmbeddedArrays.GetDouble(0)) {
                cMax = origMax;
                if (b >= EmbeddedArrays.GetDouble(0)) {
                    cMin = a;
                    cMax = EmbeddedArrays.GetDouble(0);
                } else if (a > b) {
                    cMin = bge ? cMin : b;
                    cMax = a;
                } else {
                    cMin = a;
                    cMax = EmbeddedArrays.GetDouble(0);
                }
            } else if (a == EmbeddedArrays.GetDouble(0)) {
                cMin = EmbeddedArrays.GetDouble(62);
                cMax = EmbeddedArrays.GetDouble(27);
            } else if (EmbeddedArrays.GetDouble(0) < a && a <= b) {
                cMin = EmbeddedArrays.GetDouble(0);
                cMax = a;
            } else {
                cMin = bge ? cMin : b;
                cMax = a;
            }
            return new List<double>()
            {
                cMin, cMax,
            };
        }

        /// <summary>
        /// Two distinct custom bounds are returned as given, in the caller's order, without
        /// sorting. Equal bounds are widened to reach the index-0 constant, or replaced by the
        /// index-62/27 pair when they sit on it.
        /// </summary>
        List<double> calculateRangeWithCustomMinMax(double a, double b)
        {
            double cMin, cMax;
            if (a != b) {
                cMin = a;
                cMax = b;
            } else if (b > EmbeddedArrays.GetDouble(0)) {
                cMin = EmbeddedArrays.GetDouble(0);
                cMax = b;
            } else if (a < EmbeddedArrays.GetDouble(0)) {
                cMin = a;
                cMax = EmbeddedArrays.GetDouble(0);
            } else {
                cMax = EmbeddedArrays.GetDouble(27);
                cMin = EmbeddedArrays.GetDouble(62);
            }
            return new List<double>()
            {
                cMin, cMax
            };
        }
        #endregion

        #region DataScalePolicy方法重载
        /// <summary>
        /// Virtual so that subclasses can change the data-derived range that calculateCustomMinMax
        /// starts from.
        /// </summary>
        public virtual IMinMax calculateMinMax(double? actualMin, double? actualMax)
        {
            return new AxisRange(actualMin, actualMax);
        }

        /// <summary>
        /// 使用给出的origin扩大范围
        /// </summary>
        public IMinMax adjustMinMaxByOrigin(double actualMin, double actualMax, double origin)
        {
            // A NaN origin leaves the range untouched. Because of the else-if, at most one bound
            // moves toward the origin.
            if (!NumberUtil.isNaN(origin)) {
                if (origin < actualMin) {
                    actualMin = origin;
                } else if (origin > actualMax) {
                    actualMax = origin;
                }
            }
            return new AxisRange(actualMin, actualMax);
        }

        /// <summary>
        /// 使用给出的min/max重新计算minvalue/maxvalue, 给出的minmax优先级要比自然计算出的min/max高
        /// </summary>
        public IMinMax calculateCustomMinMax(double? minValue, double? maxValue, double? customMinValue, double? customMaxValue, bool minValueMatchMinMax, bool maxValueMatchMinMax)
        {
            // dMinMax may differ from minValue/maxValue when calculateMinMax is overridden. Its
            // opposite bound is what the single-custom helpers receive.
            var dMinMax = calculateMinMax(minValue, maxValue);
            double? newMax = maxValue, newMin = minValue;
            if (customMinValue.HasValue && customMaxValue.HasValue) {
                List<double> z = calculateRangeWithCustomMinMax(customMinValue.Value, customMaxValue.Value);
                newMin = ArrayExtensions.Get(z, EmbeddedArrays.GetInt(0));
                newMax = ArrayExtensions.Get(z, EmbeddedArrays.GetInt(1));
            } else if (customMinValue.HasValue) {
                // minValue, maxValue and dMinMax's bounds are read with .Value here, so they must
                // be non-null when only one custom bound is given. Otherwise an
                // InvalidOperationException is thrown.
                List<double> z = calculateRangeWithCustomMin(customMinValue.Value, dMinMax.Maximum.Value, maxValueMatchMinMax, minValue.Value, maxValue.Value);
                newMin = ArrayExtensions.Get(z, EmbeddedArrays.GetInt(0));
                newMax = ArrayExtensions.Get(z, EmbeddedArrays.GetInt(1));
            } else if (customMaxValue.HasValue) {
                List<double> z = calculateRangeWithCustomMax(customMaxValue.Value, dMinMax.Minimum.Value, minValueMatchMinMax, minValue.Value, maxValue.Value);
                newMin = ArrayExtensions.Get(z, EmbeddedArrays.GetInt(0));
                newMax = ArrayExtensions.Get(z, EmbeddedArrays.GetInt(1));
            } else {
                // With no custom bounds, a true match flag keeps the caller's value, and a false
                // flag takes the bound from calculateMinMax.
                if (!minValueMatchMinMax) {
                    newMin = dMinMax.Minimum.Value;
                }
                if (!maxValueMatchMinMax) {
                    newMax = dMinMax.Maximum.Value;
                }
            }
            return new AxisRange(newMin, newMax);
        }
        #endregion

        #region scale policy helper methods
        /// <summary>
        /// 计算一个扩张的niceMax，为majorInterval的整数倍；若已是整数倍则维持原值
        /// </summary>
        public double calculateNiceMax(double max, double majorInterval)
        {
            // An interval equal to the index-0 constant is swapped for the index-1 constant before
            // it is used as a divisor.
            if (majorInterval == EmbeddedArrays.GetDouble(0)) {
                majorInterval = EmbeddedArrays.GetDouble(1);
            }
            // The exact floating-point equality means a max that is only approximately a multiple
            // is still pushed up to the next multiple.
            if (MathHelper.floor(max / majorInterval) * majorInterval == max) {
                return max;
            } else {
                return (MathHelper.floor(max / majorInterval) + EmbeddedArrays.GetDouble(1)) * majorInterval;
            }
        }

        /// <summary>
        /// 扩张nicemin, 尽可能与majorinterval匹配
        /// </summary>
        public double calculateNiceMin(double min, double majorInterval)
        {
            if (majorInterval == EmbeddedArrays.GetDouble(0)) {
                majorInterval = EmbeddedArrays.GetDouble(1);
            }
            // Always floors to a multiple at or below min, so a min that is already a multiple is
            // returned unchanged.
            return MathHelper.floor(min / majorInterval) * majorInterval;
        }

        public double calculateMajorUnit(double x1, double x2)
        {
            // log is the exponent of x1, and x is the raw unit x1/x2. The first candidate rounds
            // an index-24 multiple of x at exponent -log, with the ge flag taken from an embedded
            // int.
            double log = calculatePrecisionPower(x1), x = x1 / x2, x0 = default(double);
            x0 = calculateNiceValue(EmbeddedArrays.GetDouble(24) * x, -log, EmbeddedArrays.GetInt(1) != 0);
            // Each fallback runs only while the candidate is still smaller than the raw unit:
            // first the non-ge rounding one exponent step higher, then calculateNiceUpperValue.
            if (x0 < x) {
                x0 = calculateNiceValue(x, -log + EmbeddedArrays.GetDouble(1), EmbeddedArrays.GetInt(0) != 0);
            }
            if (x0 < x) {
                x0 = calculateNiceUpperValue(x);
            }
            return x0;
        }

        public virtual List<double> calculateTicks(double? cMin, double? cMax, double step, double majorStep)
        {
            double x, cTmp;
            List<double> go = new List<double>();
            // Missing or NaN bounds yield an empty list rather than an exception.
            if (!cMin.HasValue || !cMax.HasValue || NumberUtil.isNaN(cMin) || NumberUtil.isNaN(cMax)) {
                return go;
            }
            // This path builds ticks outward from the index-0 constant. It walks downward by step,
            // reverses to ascending order, then walks upward starting at step.
            if ((!(cMin.Value <= EmbeddedArrays.GetDouble(0)) ? 1 : 0) == EmbeddedArrays.GetInt(0)
                && (!(cMax.Value >= EmbeddedArrays.GetDouble(0)) ? 1 : 0) == EmbeddedArrays.GetInt(0)) {
                x = EmbeddedArrays.GetDouble(0);
                while ((!(cMin.Value - x <= majorStep) ? 1 : 0) == EmbeddedArrays.GetInt(0)) {
                    double[] values = new double[EmbeddedArrays.GetInt(1)];
                    values[EmbeddedArrays.GetInt(0)] = x;
                    ArrayExtensions.Append(go, values);
                    cTmp = x - step;
                    // If step is too small to change x at its magnitude, x - step equals x. This
                    // break stops an endless loop.
                    if (cTmp == x) {
                        break;
                    }
                    x = cTmp;
                }
                // Reversing the list here keeps the final list ascending before the upward ticks
                // are appended.
                ArrayExtensions.reverse(go);
                x = step;
                while ((!(x - cMax.Value <= majorStep) ? 1 : 0) == EmbeddedArrays.GetInt(0)) {
                    double[] values = new double[EmbeddedArrays.GetInt(1)];
                    values[EmbeddedArrays.GetInt(0)] = x;
                    ArrayExtensions.Append(go, values);
                    cTmp = x + step;
                    if (cTmp == x) {
                        break;
                    }
                    x = cTmp;
                }
                return go;
            }
            // Equal bounds that miss the path above produce no ticks. Otherwise ticks start at
            // cMin and advance by step, stopping once the gap to cMax exceeds majorStep.
            if (cMin.Value != cMax.Value) {
                x = cMin.Value;
                while ((!(x - cMax.Value <= majorStep) ? 1 : 0) == EmbeddedArrays.GetInt(0)) {
                    double[] values = new double[EmbeddedArrays.GetInt(1)];
                    values[EmbeddedArrays.GetInt(0)] = x;
                    ArrayExtensions.Append(go, values);
                    cTmp = x + step;
                    if (cTmp == x) {
                        break;
                    }
                    x = cTmp;
                }
            }
            return go;
        }

        public IMinMax calculateValueRange(double a, double b)
        {
            return new AxisRange(a, b);
        }

        /// <summary>
        /// Returns this instance for one resource-string key and null for any other key. Subclasses
        /// extend the set of matched keys by overriding this method.
        /// </summary>
        public virtual IInterfaceQueryable queryInterface(string z)
        {
            if (z == ResourceStrings.LookupString("", 62373)) {
                return this;
            }
            return null;
        }
        #endregion
    }
}
