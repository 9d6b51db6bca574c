/*
 * Computes axis ranges and tick positions for a scale that steps by powers of a base number, with
 * overridable range and tick hooks. calculateCustomMinMax builds the range through the virtual
 * calculateMinMax and then lets explicit custom bounds win, so subclasses that reshape the
 * automatic range still keep user-set limits. adjustMinMaxByOrigin widens a range so an origin
 * value lies inside it, while calculateNiceMin and calculateNiceMax snap a value onto a whole
 * power of the base. generateMajorTicks walks exponents from the floor of the start's log to the
 * ceiling of the end's log; minor ticks are left empty here for subclasses to supply.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultAxisScalePolicy : ILogScaleCalculator, ChartSeries3, IInterfaceQueryable
    {
        /// <summary>
        /// The base behaviour wraps the bounds unchanged, nulls included; subclasses override this
        /// to pad or clamp, and calculateCustomMinMax picks up the override.
        /// </summary>
        public virtual IMinMax calculateMinMax(double? min, double? max)
        {
            return new AxisRange(min, max);
        }

        public IMinMax calculateCustomMinMax(double? min, double? max, double? customMin, double? customMax)
        {
            IMinMax value = this.calculateMinMax(min, max);
            // Each custom bound replaces only its own side, so a null customMin keeps the computed
            // minimum while a set customMax still applies.
            if ((!customMin.HasValue ? 0 : 1) != 0)
            {
                value.Minimum = customMin;
            }

            if ((!customMax.HasValue ? 0 : 1) != 0)
            {
                value.Maximum = customMax;
            }

            return value;
        }

        public IMinMax adjustMinMaxByOrigin(double min, double max, double origin)
        {
            // A NaN origin leaves the range as given. Otherwise at most one side moves: min 5, max
            // 10 and origin 0 give 0 to 10, and an origin inside the range changes nothing.
            if ((!double.IsNaN(origin) ? 0 : 1) != 0)
            {
                return new AxisRange(min, max);
            }

            if (origin < min)
            {
                min = origin;
            }
            else
            {
                if (origin > max)
                {
                    max = origin;
                }
            }

            return new AxisRange(min, max);
        }

        public double? calculateNiceMax(double minimum, double baseNumber)
        {
            double tempOrderBis;
            // Dividing a natural log by the log of the base gives the exponent in that base, e.g.
            // ln(1000) / ln(10) = 3.
            double tempOrder = System.Math.Log(baseNumber);
            // Bases above and below the GetDouble(1) constant take separate branches; a base equal
            // to it falls through and yields null.
            if (baseNumber > EmbeddedArrays.GetDouble(1))
            {
                // The exponent of minimum, shifted by the GetDouble(77) constant, is rounded up,
                // and the result is the base raised to that whole exponent.
                tempOrderBis = System.Math.Ceiling(System.Math.Log(minimum) / tempOrder - EmbeddedArrays.GetDouble(77));
                return (double?) System.Math.Pow(baseNumber, tempOrderBis);
            }

            if (baseNumber < EmbeddedArrays.GetDouble(1))
            {
                tempOrderBis = System.Math.Floor(System.Math.Log(minimum) / tempOrder - EmbeddedArrays.GetDouble(77));
                // For a small minimum the floored exponent is clamped so it does not drop below
                // the GetDouble(0) constant.
                if (minimum <= EmbeddedArrays.GetDouble(1))
                {
                    tempOrderBis = (tempOrderBis < EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(0) : tempOrderBis);
                }

                return (double?) System.Math.Ceiling(System.Math.Pow(baseNumber, tempOrderBis));
            }

            return null;
        }

        /**
    @method calculateNiceMin
    @param minimum
    @param {number} baseNumber  
    @returns {number|null}
*/
        public double? calculateNiceMin(double minimum, double baseNumber)
        {
            double tempOrderBis;
            double tempOrder = System.Math.Log(baseNumber);
            if (baseNumber > EmbeddedArrays.GetDouble(1))
            {
                // Unlike calculateNiceMax, the shift is added here and the exponent is floored,
                // moving the result toward the lower power.
                tempOrderBis = System.Math.Floor(System.Math.Log(minimum) / tempOrder + EmbeddedArrays.GetDouble(77));
                return (double?) System.Math.Pow(baseNumber, tempOrderBis);
            }

            if (baseNumber < EmbeddedArrays.GetDouble(1))
            {
                // For a base below the threshold the rounded exponent is made non-negative with
                // Math.Abs before the base is raised to it.
                tempOrderBis = System.Math.Abs(System.Math.Ceiling(System.Math.Log(minimum) / tempOrder - EmbeddedArrays.GetDouble(77)));
                return (double?) System.Math.Pow(baseNumber, tempOrderBis);
            }

            return null;
        }

        public virtual List<double> generateMajorTicks(double start, double end, double basenumber, double stepNumber)
        {
            List<double> res = new List<double>();
            double logBase = System.Math.Log(basenumber);
            // n and last bracket the range in whole exponents: with base 10, start 20 and end 500,
            // n is 1 and last is 3.
            int n = (int) Math.Floor(System.Math.Log(start) / logBase);
            int last = (int) Math.Ceiling(System.Math.Log(end) / logBase);
            double step = basenumber;
            bool isExponentialStep = true;
            // A positive stepNumber switches from the exponential branch to plain powers of step,
            // and step is never allowed below the base.
            if (stepNumber > EmbeddedArrays.GetDouble(0))
            {
                isExponentialStep = false;
                step = stepNumber;
                if (step < basenumber)
                {
                    step = basenumber;
                }
            }

            int nShift = 1;
            for (; n <= last; n += nShift)
            {
                if (isExponentialStep)
                {
                    double k = (double) System.Math.Pow(basenumber, n);

                    // Within each exponent, positions are base^n scaled by the GetDouble(1)
                    // constant plus i steps; positions outside start..end are skipped.
                    for (int i = 0; i * step < (basenumber - EmbeddedArrays.GetDouble(1)); i++)
                    {
                        double pos = k * (EmbeddedArrays.GetDouble(1) + (i * step));
                        if (pos < start || pos > end)
                        {
                            continue;
                        }

                        // The i == 0 position of each exponent goes to the front of the list while
                        // the other positions are appended.
                        if (i == 0)
                        {
                            res.Insert(0, pos);
                        }
                        else
                        {
                            res.Add(pos);
                        }
                    }
                }
                else
                {
                    // Powers of step use the same exponent range n..last that was computed in the
                    // base, keeping only those inside start..end.
                    double val = n;
                    double b = System.Math.Pow(step, val);

                    if (b <= end && b >= start)
                    {
                        res.Add(b);
                    }
                }
            }

            return res;
        }

        /**
    @method generateMinorTicks
    @param start
    @param end
    @param basenumber
    @param stepNumber 
    @returns {Array.<number>}
    */
        public virtual List<double> generateMinorTicks(double start, double end, double basenumber, double stepNumber)
        {
            // Returns an empty list; LogAxisScalePolicy overrides this with real minor ticks.
            return new List<double>();
        }

        public IMinMax calculateValueRange(double start, double end)
        {
            return new AxisRange(start, end);
        }

        public virtual IInterfaceQueryable queryInterface(string id)
        {
            // Returns itself only for the one interface id looked up from resources, otherwise
            // null; subclasses check their own id first and fall back here.
            if (id == ResourceStrings.LookupString("", 59212))
            {
                return this;
            }

            return null;
        }
    }
}
