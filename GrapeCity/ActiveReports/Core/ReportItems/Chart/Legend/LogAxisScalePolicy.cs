/*
 * Supplies range and tick logic for the ExcelLog value scale on top of DefaultAxisScalePolicy.
 * calculateMinMax anchors the automatic range at 1 on whichever side is needed. Major ticks are
 * successive multiples of the step from start, and minor ticks are integer multiples of each step
 * boundary, kept between start and end. buildAxisScalePolicy returns this policy for ExcelLog
 * without looking at the axis.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LogAxisScalePolicy : DefaultAxisScalePolicy, IAxisScalePolicyProvider, IInterfaceQueryable
    {
        public override IMinMax calculateMinMax(double? min, double? max)
        {

            // With no bounds, both become 1; equal bounds are then widened to include 1, e.g. 5
            // and 5 become 1 and 5.
            if (!min.HasValue && !max.HasValue)
            {
                min = (1);
                max = (1);
            }

            if (min == max)
            {
                min = System.Math.Min(1, min.Value);
                max = System.Math.Max(1, max.Value);
            }

            // A minimum above 1 is dropped to 1 and returned at once, leaving the maximum as is,
            // e.g. 20 to 300 becomes 1 to 300.
            if (min.HasValue && min.Value > 1)
            {
                min = (1);
                return new AxisRange(min, max);
            }

            // Otherwise a missing maximum, or one below the GetDouble(1) constant, is set to 1.
            if (!max.HasValue || max.Value < EmbeddedArrays.GetDouble(1))
            {
                max = (1);
            }

            return new AxisRange(min, max);
        }

        public override List<double> generateMajorTicks(double start, double end, double basenumber,
            double stepNumber)
        {
            List<double> res = new List<double>();
            double step = basenumber;
            // stepNumber replaces the base only if it is a positive number other than the
            // GetDouble(1) constant and at least the base; e.g. base 10 and step 100 from start 1
            // give ticks 1, 100, 10000.
            if (!double.IsNaN(stepNumber) && stepNumber > EmbeddedArrays.GetDouble(0))
            {
                if (stepNumber != EmbeddedArrays.GetDouble(1) && stepNumber >= basenumber)
                {
                    step = stepNumber;
                }
            }

            if (step > EmbeddedArrays.GetDouble(1))
            {
                // Each tick is the previous one times step, starting exactly at start: start 2,
                // end 500 and step 10 give 2, 20, 200.
                for (double n = start; n <= end; n *= step)
                {
                    res.Add(n);
                }
            }
            else
            {
                if (step < EmbeddedArrays.GetDouble(1))
                {
                    // For a step below the constant, dividing makes n grow, and the list is then
                    // reversed so it runs from largest to smallest.
                    for (double n = start; n <= end; n /= step)
                    {
                        res.Add(n);
                    }

                    List<double> _dest = res;
                    _dest.Reverse(0, _dest.Count);
                }
            }

            return res;
        }

        public override List<double> generateMinorTicks(double start, double end, double basenumber,
            double stepNumber)
        {
            List<double> res = new List<double>();
            double step = basenumber;
            if (!double.IsNaN(stepNumber) && stepNumber > EmbeddedArrays.GetDouble(0) && stepNumber != EmbeddedArrays.GetDouble(1) && stepNumber >= basenumber)
            {
                step = stepNumber;
            }

            if (basenumber > EmbeddedArrays.GetDouble(1))
            {
                double k;
                // Divides step by the base until it is no more than the base squared, e.g. base 10
                // and step 10000 reduce to 100.
                for (k = System.Math.Pow(basenumber, 2); step > k; step /= basenumber)
                {
                }

                // Starts one base below start scaled by step; for each boundary it adds j times it
                // for j from 1 up to below the base, keeping values inside start..end. Start 1,
                // end 100, base 10 and step 10 give 1 to 9, then 10 to 90, then 100.
                double lowerBound = start / basenumber * step;

                while (lowerBound <= end)
                {
                    for (int j = 1; j < basenumber; j += 1)
                    {
                        double value = j * lowerBound;
                        if (value > end)
                        {
                            continue;
                        }

                        if (value < start)
                        {
                            continue;
                        }

                        res.Add(j * lowerBound);
                    }

                    lowerBound *= step;
                }
            }

            return res;
        }

        public ChartSeries3 buildAxisScalePolicy(IAxisModel layout, ValueScaleType valueScaleType)
        {
            // Only ExcelLog matches; the axis model is not consulted.
            if (valueScaleType == ValueScaleType.ExcelLog)
            {
                return this;
            }

            return null;
        }

        public override IInterfaceQueryable queryInterface(string id)
        {
            // Checks this class's id before falling back to the id check in
            // DefaultAxisScalePolicy.
            if (id == ResourceStrings.LookupString("", 61729))
            {
                return this;
            }

            return base.queryInterface(id);
        }

        public static readonly LogAxisScalePolicy _excelLogAxisScalePolicy = new LogAxisScalePolicy();
    }
}
