/*
 * Sets the automatic value range for linear Y axes: a degenerate range is widened to include the
 * GetDouble(0) constant, then the bound on the far side of that constant is pushed outward by a
 * fraction of the span, clamped so it never crosses the constant. buildAxisScalePolicy hands out
 * this object only for a linear scale on the Y axis, and queryInterface recognises its own id
 * before deferring to the base calculator.
 */
using System;
using System.Linq;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LinearAxisScalePolicy2 : AxisScaleCalculator, IAxisScalePolicyProvider, IInterfaceQueryable
    {
        public override IMinMax calculateMinMax(double? min, double? max)
        {

            // With no bounds at all, both start at the GetDouble(0) constant so the later steps
            // have values to work with.
            if (!min.HasValue && !max.HasValue)
            {
                min = (EmbeddedArrays.GetDouble(0));
                max = (EmbeddedArrays.GetDouble(0));
            }

            // Equal bounds, including the pair just set, are stretched to include the constant so
            // the span is not empty unless both already equal it.
            if (min == max)
            {
                min = System.Math.Min(EmbeddedArrays.GetDouble(0), min.Value);
                max = System.Math.Max(EmbeddedArrays.GetDouble(0), max.Value);
            }

            // offset is the span divided by the GetDouble(45) constant, treating a missing bound
            // as the GetDouble(0) constant.
            double offset = ((!max.HasValue ? EmbeddedArrays.GetDouble(0) : max.Value) - (!min.HasValue ? EmbeddedArrays.GetDouble(0) : min.Value)) / EmbeddedArrays.GetDouble(45);

            // A minimum above the constant is lowered by offset but not past the constant, and the
            // method returns at once, so the maximum stays unpadded in that case.
            if (min.HasValue)
            {
                if (min.Value > EmbeddedArrays.GetDouble(0))
                {
                    min -= offset;
                    if (min < EmbeddedArrays.GetDouble(0))
                    {
                        min = (EmbeddedArrays.GetDouble(0));
                    }

                    return new AxisRange(min, max);
                }
            }

            // Reached only when the minimum is missing or not above the constant; a maximum below
            // the constant is raised by offset, again clamped at the constant.
            if (max.HasValue)
            {
                if (max < EmbeddedArrays.GetDouble(0))
                {
                    max += offset;
                    if (max > EmbeddedArrays.GetDouble(0))
                    {
                        max = (EmbeddedArrays.GetDouble(0));
                    }
                }
            }

            return new AxisRange(min, max);
        }

        public ChartSeries3 buildAxisScalePolicy(IAxisModel layout, ValueScaleType valueScaleType)
        {
            // Any other scale type or axis type gets null.
            if (valueScaleType == ValueScaleType.linear && layout.axisType == AxisType.Y)
            {
                return this;
            }

            return null;
        }

        public override IInterfaceQueryable queryInterface(string id)
        {
            if (id == ResourceStrings.LookupString("", 58227))
            {
                return this;
            }

            return base.queryInterface(id);
        }

        public static readonly LinearAxisScalePolicy2 _yLinearAxisScalePolicy = new LinearAxisScalePolicy2();
    }
}
