/*
 * Blends two point sequences, each given as separate x and y lists, toward each other by a ratio,
 * so one shape can move part of the way to another shape even when their point counts differ. Each
 * sequence's length is the shorter of its x and y lists. The result has the target sequence's
 * length, and the shorter sequence is spread evenly over the longer one to pair the points.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GCMatrix = GrapeCity.DataVisualization.Basic.Matrix;
using GCRegion = GrapeCity.DataVisualization.Chart.Region;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Common;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Basic;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.DataVisualization.Resource;
using GrapeCity.DataVisualization.Infrastructure.Compatibility;
using GrapeCity.DataVisualization.Infrastructure.Compatibility.UnitConversion;
using GrapeCity.DataVisualization.Chart.Gauges;
using GrapeCity.DataVisualization.Basic.Collections;
using EngineShape = GrapeCity.DataVisualization.Chart.Shape;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointScaler
    {
        /// <summary>
        /// The function scale points to specific ratio. The number of points can be different between two arrays.
        /// </summary>
        /// <param name="alpha">Scale Ratio.</param>
        /// <param name="xs0">XS0 Coordinate array.</param>
        /// <param name="ys0">YS0 Coordinate array.</param>
        /// <param name="xs1">XS1 Coordinate array.</param>
        /// <param name="ys1">YS1 Coordinate array.</param>
        /// <returns>Result points.</returns>
        public static List<List<double>> _scalePoints(double alpha, List<double> xs0, List<double> ys0, List<double> xs1, List<double> ys1)
        {
            var xss = new List<double>();
            var yss = new List<double>();
            var len0 = Math.Min(xs0.Count, ys0.Count);
            var len1 = Math.Min(xs1.Count, ys1.Count);
            // q is the index, in the longer sequence, of the point paired with the current point
            // of the shorter one.
            long q = 0;
            if (len0 < len1)
            {
                // Every source point is emitted m + 1 times and the first n get one extra, so the
                // copies add up to len1; e.g. len0 = 2, len1 = 5 gives t = 3, m = 1, n = 1, so 3
                // copies are paired with target 0 and then 2 copies with target 3.
                double t = len1 - len0;
                long m = (long)Math.Floor(t / len0);
                double n = t % len0;
                for (var i = 0; i < len0; i++)
                {
                    // Each output value is source + (target - source) * alpha, so alpha 0 keeps
                    // the source point and alpha 1 lands on the target.
                    double x = xs0[i] + (xs1[(int)q] - xs0[i]) * alpha;
                    double y = ys0[i] + (ys1[(int)q] - ys0[i]) * alpha;
                    long step = 0 < n ? m + 2 : m + 1;
                    for (var j = 0; j < step; j++)
                    {
                        ArrayExtensions.Append(xss, new double[] { x });
                        ArrayExtensions.Append(yss, new double[] { y });
                    }
                    q += step;
                    n -= 1;
                }
            }
            else
            {
                // Here source points are skipped instead of repeated: e.g. len0 = 5, len1 = 2
                // gives steps of 3 and then 2, so targets 0 and 1 blend from sources 0 and 3; with
                // equal lengths the step is 1 and the points pair one to one.
                double t = len0 - len1;
                long m = (long)Math.Floor(t / len1);
                double n = t % len1;

                for (var i = 0; i < len1; i++)
                {
                    ArrayExtensions.Append(xss, new double[] { xs0[(int)q] + (xs1[i] - xs0[(int)q]) * alpha });
                    ArrayExtensions.Append(yss, new double[] { ys0[(int)q] + (ys1[i] - ys0[(int)q]) * alpha });
                    long step = 0 < n ? m + 2 : m + 1;
                    q += step;
                    n -= 1;
                }
            }
            // Index 0 holds the x values and index 1 holds the y values.
            return new List<List<double>> { xss, yss };
        }
    }
}
