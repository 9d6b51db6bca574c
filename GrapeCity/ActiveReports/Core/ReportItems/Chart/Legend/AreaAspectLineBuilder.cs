/*
 * Builds an AspectAreaShape from a list of located points. A per-call accumulator copies each
 * point whose two coordinates are present and not NaN into parallel X and Y lists. The optional
 * start and end points are then added at the ends unless they already match. The lists are passed
 * on with a name string chosen from the line aspect and with three values taken from the
 * constructor, and the builder keeps no state between calls beyond these readonly settings.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AreaAspectLineBuilder : AreaShapeBuilderBase
    {
        /// <summary>
        /// Decides which of the three resource strings GetAspectName passes to the shape.
        /// </summary>
        private readonly GrapeCity.DataVisualization.Options.LineAspect _lineAspect;

        /// <summary>
        /// Stored with the two doubles below and forwarded unchanged to every AspectAreaShape this
        /// builder returns.
        /// </summary>
        private readonly bool _option;

        private readonly double _firstValue;

        private readonly double _secondValue;

        public AreaAspectLineBuilder(GrapeCity.DataVisualization.Options.LineAspect lineAspect, bool option, double firstValue, double secondValue)
        {
            _lineAspect = lineAspect;
            _option = option;
            _firstValue = firstValue;
            _secondValue = secondValue;
        }

        public ISegmentedPathData _buildAreaShapeSegmentedLine<TLocation>(AreaShapeBase shape, List<TLocation> points, IPoint2 startPoint, IPoint2 endPoint) where TLocation : IPointCoordinates
        {
            double count = default(double);

            // A new accumulator per call means the X and Y lists of one call never carry over into
            // the next.
            AreaAspectLineBuilder.AspectPointAccumulator<TLocation> accumulator = new AreaAspectLineBuilder.AspectPointAccumulator<TLocation>();
            List<List<double>> emptyY;

            // An empty input returns an empty SegmentedPath rather than an AspectAreaShape, and
            // startPoint and endPoint are ignored in that case.
            if (points.Count <= 0)
            {
                List<List<double>> emptyX = new List<List<double>>();
                emptyY = new List<List<double>>();

                return new SegmentedPath(emptyX, emptyY);
            }

            accumulator.XValues = new List<double>();
            accumulator.YValues = new List<double>();

            ArrayExtensions.forEach<TLocation>(points, new Action<TLocation>(accumulator.AddValidPoint));

            // count is taken before the start and end points are inserted, so when no valid point
            // survived (count 0) both given endpoints are added without any comparison.
            count = MathHelper.hux(accumulator.XValues.Count, accumulator.YValues.Count);

            if (startPoint != null)
            {
                // Short-circuit evaluation reads the first elements only when count is positive.
                // For example, with accumulated points (1,2),(3,4) and startPoint (0,0), the start
                // differs and the lists become (0,0),(1,2),(3,4).
                if (count <= 0 || count > 0 && (startPoint.x != ArrayExtensions.Get<double>(accumulator.XValues, 0) || startPoint.y != ArrayExtensions.Get<double>(accumulator.YValues, 0)))
                {
                    ArrayExtensions.unshift<double>(accumulator.XValues, new double[] { startPoint.x });
                    ArrayExtensions.unshift<double>(accumulator.YValues, new double[] { startPoint.y });
                }
            }

            if (endPoint != null)
            {
                // The start is compared with the current last element, which a prepend does not
                // change. In the example above, an endPoint of (3,4) matches the last element and
                // is not appended again.
                if (count <= 0 || count > 0 && (endPoint.x != ArrayExtensions.Get<double>(accumulator.XValues, accumulator.XValues.Count - 1) || endPoint.y != ArrayExtensions.Get<double>(accumulator.YValues, accumulator.YValues.Count - 1)))
                {
                    ArrayExtensions.Append<double>(accumulator.XValues, new double[] { endPoint.x });
                    ArrayExtensions.Append<double>(accumulator.YValues, new double[] { endPoint.y });
                }
            }

            return new AspectAreaShape(accumulator.XValues, accumulator.YValues, GetAspectName(_lineAspect), _option, _firstValue, _secondValue);
        }

        /// <summary>
        /// Horizontal and Vertical each map to their own numeric resource key, and any other aspect
        /// value falls through to a third key.
        /// </summary>
        private string GetAspectName(GrapeCity.DataVisualization.Options.LineAspect lineAspect)
        {
            if (lineAspect == GrapeCity.DataVisualization.Options.LineAspect.Horizontal)
            {
                return ResourceStrings.LookupString("", 58950);
            }

            if (lineAspect == GrapeCity.DataVisualization.Options.LineAspect.Vertical)
            {
                return ResourceStrings.LookupString("", 59954);
            }

            return ResourceStrings.LookupString("", 60594);
        }

        private sealed class AspectPointAccumulator<TLocation> where TLocation : IPointCoordinates
        {
            public List<double> XValues;
            public List<double> YValues;
            /// <summary>
            /// A location whose X or Y is missing or NaN is skipped. Otherwise both coordinates are
            /// appended together, so XValues and YValues stay the same length and stay aligned by
            /// index.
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
