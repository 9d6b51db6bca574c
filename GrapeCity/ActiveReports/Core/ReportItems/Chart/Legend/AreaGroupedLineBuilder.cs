/*
 * Turns a list of located points into a SegmentedPath made of two-point pieces. Valid points, with
 * both coordinates present and not NaN, are gathered into parallel X and Y lists. The optional
 * start and end points are joined to the ends unless they already match, and each neighbouring
 * pair then becomes its own segment. A single remaining point is kept as a one-point segment, and
 * each call uses its own accumulator so the builder holds no state.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AreaGroupedLineBuilder : AreaShapeBuilderBase
    {
        public ISegmentedPathData _buildAreaShapeSegmentedLine<TLocation>(AreaShapeBase shape, List<TLocation> points, IPoint2 startPoint, IPoint2 endPoint) where TLocation : IPointCoordinates
        {
            double count = default(double);

            List<List<double>> xSegments = default(List<List<double>>);
            List<List<double>> ySegments = default(List<List<double>>);

            int index = default(int);

            AreaGroupedLineBuilder.GroupPointAccumulator<TLocation> accumulator = new AreaGroupedLineBuilder.GroupPointAccumulator<TLocation>();
            List<List<double>> emptyY;

            // With no input points the result is empty, even when startPoint or endPoint is given.
            if (points.Count <= 0)
            {
                List<List<double>> emptyX = new List<List<double>>();
                emptyY = new List<List<double>>();

                return new SegmentedPath(emptyX, emptyY);
            }

            accumulator.XValues = new List<double>();
            accumulator.YValues = new List<double>();

            ArrayExtensions.forEach<TLocation>(points, new Action<TLocation>(accumulator.AddValidPoint));

            // This first count only decides whether the endpoint comparisons below run. With count
            // 0, both endpoints are added unchecked.
            count = MathHelper.hux(accumulator.XValues.Count, accumulator.YValues.Count);

            if (startPoint != null)
            {
                // The first elements are read only when count is positive, so a start that equals
                // the first valid point is not duplicated.
                if (count <= 0 || count > 0 && (startPoint.x != ArrayExtensions.Get<double>(accumulator.XValues, 0) || startPoint.y != ArrayExtensions.Get<double>(accumulator.YValues, 0)))
                {
                    ArrayExtensions.unshift<double>(accumulator.XValues, new double[] { startPoint.x });
                    ArrayExtensions.unshift<double>(accumulator.YValues, new double[] { startPoint.y });
                }
            }

            if (endPoint != null)
            {
                // The end is checked against the last element after any prepend, and a prepend
                // leaves the tail unchanged.
                if (count <= 0 || count > 0 && (endPoint.x != ArrayExtensions.Get<double>(accumulator.XValues, accumulator.XValues.Count - 1) || endPoint.y != ArrayExtensions.Get<double>(accumulator.YValues, accumulator.YValues.Count - 1)))
                {
                    ArrayExtensions.Append<double>(accumulator.XValues, new double[] { endPoint.x });
                    ArrayExtensions.Append<double>(accumulator.YValues, new double[] { endPoint.y });
                }
            }

            // The count is recomputed because the start and end insertions may have added up to
            // two points, and the segment loop must include them.
            count = MathHelper.hux(accumulator.XValues.Count, accumulator.YValues.Count);

            xSegments = new List<List<double>>();
            ySegments = new List<List<double>>();

            // Each step pairs the values at index and index+1, so n points give n-1 segments. For
            // example, X values 0,1,2 give segments [0,1] and [1,2], and each interior point
            // appears in two segments.
            for (index = 0; index < count - 1; index++)
            {
                ArrayExtensions.Append<List<double>>(xSegments, new List<double>[]
                {
                    new List<double>() { ArrayExtensions.Get<double>(accumulator.XValues, index), ArrayExtensions.Get<double>(accumulator.XValues, index + 1) }
                });
                ArrayExtensions.Append<List<double>>(ySegments, new List<double>[]
                {
                    new List<double>() { ArrayExtensions.Get<double>(accumulator.YValues, index), ArrayExtensions.Get<double>(accumulator.YValues, index + 1) }
                });
            }

            // This is reached with exactly one point, when the loop ran zero times, and the
            // one-element accumulated lists become the only segment. With no points at all, both
            // segment lists stay empty.
            if (xSegments.Count == 0 && ySegments.Count == 0 && accumulator.XValues.Count == 1 && accumulator.YValues.Count == 1)
            {
                ArrayExtensions.Append<List<double>>(xSegments, new List<double>[] { accumulator.XValues });
                ArrayExtensions.Append<List<double>>(ySegments, new List<double>[] { accumulator.YValues });
            }

            return new SegmentedPath(xSegments, ySegments);
        }

        public AreaGroupedLineBuilder()
        {
        }

        private sealed class GroupPointAccumulator<TLocation> where TLocation : IPointCoordinates
        {
            public List<double> XValues;
            public List<double> YValues;
            /// <summary>
            /// Only points with both coordinates present and not NaN are kept. They are appended to
            /// both lists at once, so the lists stay aligned by index.
            /// </summary>
            internal void AddValidPoint(TLocation location)
            {
                double? x = location._getX();
                double? y = location._getY();

                if (x.HasValue && y.HasValue && !NumberUtil.isNaN(x) && !NumberUtil.isNaN(y))
                {

                    List<double> xValues = XValues;
                    double[] xItems = new double[1];
                    xItems[0] = (double)x;
                    ArrayExtensions.Append<double>(xValues, xItems);

                    List<double> yValues = YValues;
                    double[] yItems = new double[1];
                    yItems[0] = (double)y;
                    ArrayExtensions.Append<double>(yValues, yItems);
                }
            }
        }
    }
}
