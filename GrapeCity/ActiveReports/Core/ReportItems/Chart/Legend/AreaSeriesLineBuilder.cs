/*
 * Builds a SeriesAreaShape from located points. Points with both coordinates present and not NaN
 * are collected into parallel X and Y lists, and the optional start and end points are added at
 * the ends unless they equal what is already there. The shape's series area then supplies the
 * neighbours before the first and after the last input point. These neighbours go to the shape
 * with the lists, as points or as null.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AreaSeriesLineBuilder : AreaShapeBuilderBase
    {
        public ISegmentedPathData _buildAreaShapeSegmentedLine<TLocation>(AreaShapeBase shape, List<TLocation> points, IPoint2 startPoint, IPoint2 endPoint) where TLocation : IPointCoordinates
        {
            double count = default(double);

            AreaSeriesLineBuilder.SeriesPointAccumulator<TLocation> accumulator = new AreaSeriesLineBuilder.SeriesPointAccumulator<TLocation>();
            IPoint2 prePoint;
            IPoint2 nextPoint;
            List<List<double>> emptyY;

            // No input points gives an empty SegmentedPath, and the endpoints and neighbour
            // lookups are skipped.
            if (points.Count <= 0)
            {
                List<List<double>> emptyX = new List<List<double>>();
                emptyY = new List<List<double>>();

                return new SegmentedPath(emptyX, emptyY);
            }

            accumulator.XValues = new List<double>();
            accumulator.YValues = new List<double>();

            ArrayExtensions.forEach<TLocation>(points, new Action<TLocation>(accumulator.AddValidPoint));

            // Taken before any insertion. When every point was dropped, count is 0 and both
            // endpoints are inserted without comparison.
            count = MathHelper.hux(accumulator.XValues.Count, accumulator.YValues.Count);

            if (startPoint != null)
            {
                // For example, with valid points (2,5),(4,6) and startPoint (2,5), the start
                // matches the first point and nothing is prepended. A startPoint of (1,5) would be
                // prepended.
                if (count <= 0 || count > 0 && (startPoint.x != ArrayExtensions.Get<double>(accumulator.XValues, 0) || startPoint.y != ArrayExtensions.Get<double>(accumulator.YValues, 0)))
                {
                    ArrayExtensions.unshift<double>(accumulator.XValues, new double[] { startPoint.x });
                    ArrayExtensions.unshift<double>(accumulator.YValues, new double[] { startPoint.y });
                }
            }

            if (endPoint != null)
            {
                // The end is compared with the last element, which prepending the start leaves
                // unchanged.
                if (count <= 0 || count > 0 && (endPoint.x != ArrayExtensions.Get<double>(accumulator.XValues, accumulator.XValues.Count - 1) || endPoint.y != ArrayExtensions.Get<double>(accumulator.YValues, accumulator.YValues.Count - 1)))
                {
                    ArrayExtensions.Append<double>(accumulator.XValues, new double[] { endPoint.x });
                    ArrayExtensions.Append<double>(accumulator.YValues, new double[] { endPoint.y });
                }
            }

            prePoint = null;
            nextPoint = null;

            if (points.Count > 0)
            {
                // Uses the raw first and last input points, not the filtered lists, and passes
                // false as the second argument to the series-area lookups.
                prePoint = ToPoint(shape._getSeriesArea()._getPrePoint(ArrayExtensions.Get<TLocation>(points, 0), false));
                nextPoint = ToPoint(shape._getSeriesArea()._getNextPoint(ArrayExtensions.Get<TLocation>(points, points.Count - 1), false));
            }

            return new SeriesAreaShape(accumulator.XValues, accumulator.YValues, prePoint, nextPoint);
        }

        /// <summary>
        /// Yields a point only when the location exists and both coordinates are present and not
        /// NaN. Otherwise it yields null.
        /// </summary>
        private IPoint2 ToPoint(IPointCoordinates location)
        {
            double? x = default(double?), y = default(double?);

            if (location != null)
            {
                x = location._getX();
                y = location._getY();

                if (x.HasValue && y.HasValue && !NumberUtil.isNaN(x) && !NumberUtil.isNaN(y))
                {
                    return GeometryFactory.buildPoint(x.Value, y.Value);
                }
            }

            return null;
        }

        public AreaSeriesLineBuilder()
        {
        }

        private sealed class SeriesPointAccumulator<TLocation> where TLocation : IPointCoordinates
        {
            public List<double> XValues;
            public List<double> YValues;
            /// <summary>
            /// Invalid points are skipped, and valid ones are appended to XValues and YValues in
            /// the same call, so both lists keep equal length.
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
