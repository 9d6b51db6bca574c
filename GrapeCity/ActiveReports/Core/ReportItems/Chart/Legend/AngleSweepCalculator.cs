/*
 * Computes how far from the centre a ray at a given angle meets the straight chord between the two
 * axis ticks on either side of it, scaled by the axis radius. A missing axis or an angle outside
 * the axis sweep gives null. Otherwise the code scans the scale's ticks in order to find the pair
 * around the angle, then applies the chord-distance formula.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AngleSweepCalculator<T0, T1> : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DonutPointLabel<T0, T1> where T0 : DonutPointView where T1 : DataLabelModel
    {
        public AngleSweepCalculator(T0 pointView, ITextContent content, T1 label) : base(pointView, content, label)
        {
        }

        protected override System.Nullable<double> FindTickValue(IRadialAxisView axis, double angle)
        {
            if (axis == null) {
                return default(System.Nullable<double>);
            }
            double startAngle = axis._startAngle();
            double endAngle = startAngle + axis._sweep;
            if (angle < startAngle || angle > endAngle) {
                return default(System.Nullable<double>);
            }
            System.Collections.Generic.List<double> ticks = axis._scaleModel._ticks();
            // Default to the first and last tick, so an angle beyond every tick still gets the
            // last tick as its upper bound.
            double lowerIndex = 0;
            double upperIndex = ticks.Count - 1;
            System.Nullable<double> tickAngle;
            // Stops at the first tick whose angle exceeds the target; lowerIndex keeps the last
            // tick at or below it. Example: tick angles 0, 90, 180 and target 100 give lower 1 and
            // upper 2.
            for (int i = 0; i < ticks.Count; i++) {
                double tick = ArrayExtensions.Get<double>(ticks, i);
                tickAngle = axis._scaleModel._value(new System.Nullable<double>(tick));
                if (tickAngle.Value > angle) {
                    upperIndex = i;
                    break;
                }
                lowerIndex = i;
            }
            tickAngle = axis._scaleModel._value(new System.Nullable<double>(ArrayExtensions.Get<double>(ticks, lowerIndex)));
            double lowerAngle = tickAngle.Value;
            tickAngle = axis._scaleModel._value(new System.Nullable<double>(ArrayExtensions.Get<double>(ticks, upperIndex)));
            double upperAngle = tickAngle.Value;
            double span = upperAngle - lowerAngle;
            // Distance to a chord is r·cos(span/2)/cos(offset from the chord's midpoint). With a
            // quarter-turn span, a ray through the midpoint gives about 0.707r and a ray through
            // either tick gives exactly r.
            return new System.Nullable<double>(MathHelper.cos(span / 2) / MathHelper.cos(MathHelper.abs(new System.Nullable<double>(upperAngle - angle - span / 2))) * axis._radius);
        }
    }
}
