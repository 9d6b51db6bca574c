/*
 * Computes the display values of waterfall bars in a Cartesian plot from running totals of point
 * values. One pass keeps a running sum for each series, restarts it at points of a particular
 * waterfall type, and stores each point's start and end. Another pass first totals values per x
 * index across series, stacking points that share an index, and then shifts each point by the
 * totals found at lower indices.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class WaterfallPointProcessor : CartesianPlotLayout
    {
        /// <summary>
        /// Only fjd points take part; other points keep their values and do not change the sum.
        /// With base b and values 5 then -2, the first point gets previous null and display b+5,
        /// and the second gets previous b+5 and display b+3.
        /// </summary>
        protected override void OnSeriesLayout(List<ICartesianSeriesView> seriesViews, string name1, string name2)
        {
            fjd waterfallPoint = default;
            double? pointValue = default;
            foreach (ICartesianSeriesView series in seriesViews) {
                double? running;
                running = null;
                foreach (IPointView point in series._filterPointViews()) {
                    if (!(point is fjd)) {
                        continue;
                    }
                    waterfallPoint = point as fjd;
                    pointValue = point._value();
                    // A point of this type restarts the sum, so it gets a null previous value and
                    // counts up from the base again.
                    if (waterfallPoint._getWaterfallPointType() == ResourceStrings.LookupString("", 60030)) {
                        running = null;
                    }
                    point._setPreviousDisplayValue(running);
                    if (!running.HasValue) {
                        running = EmbeddedArrays.GetDouble(0);
                    }
                    // A null point value adds the same base constant in place of a value.
                    running = running.Value + (pointValue.HasValue ? pointValue.Value : EmbeddedArrays.GetDouble(0));
                    point._setDisplayValue(running);
                }
            }
        }

        /// <summary>
        /// Runs AccumulatePoint over every series with its index. Then, for each point, it shifts
        /// the previous and current display values by an offset built from the per-x totals; null
        /// parts fall back to the embedded constant before the offset is added.
        /// </summary>
        protected override void __nadf55b04cde93a2dd6bc0f29(List<ICartesianSeriesView> seriesViews, string name1, string name2)
        {
            WaterfallAccumulator accumulator = new WaterfallAccumulator();
            accumulator.Values = ArrayExtensions.initialize<double?>(new List<double?>(), seriesViews.Count);
            accumulator.Totals = new BucketDictionary<double?, double?>();
            ArrayExtensions.forEach<ICartesianSeriesView>(seriesViews, new Action<ICartesianSeriesView, int>(accumulator.AccumulatePoint));
            foreach (ICartesianSeriesView series in seriesViews) {
                foreach (IPointView point in series._filterPointViews()) {
                    double? xIndex = point._getXValueIndex();
                    double? current = null;
                    double? previous = null;
                    IPreviousValue displayValue = point._getDisplayValue();
                    if (displayValue != null) {
                        previous = displayValue.previous;
                        if (!previous.HasValue) {
                            previous = EmbeddedArrays.GetDouble(0);
                        }
                        current = displayValue.value;
                    }
                    double offset = EmbeddedArrays.GetDouble(0);
                    if (xIndex.HasValue) {
                        // Walks down from the point's x index in steps of one embedded constant
                        // while the index stays above another, summing each total found, so the
                        // offset covers the totals stored at the indices visited.
                        for (double index = xIndex.Value - EmbeddedArrays.GetDouble(1); index > EmbeddedArrays.GetDouble(0); index -= EmbeddedArrays.GetDouble(1)) {
                            double? total = accumulator.Totals._get(index);
                            if (total.HasValue) {
                                offset += total.Value;
                            }
                        }
                    }
                    previous = (previous.HasValue ? previous.Value : EmbeddedArrays.GetDouble(0)) + offset;
                    current = (current.HasValue ? current.Value : EmbeddedArrays.GetDouble(0)) + offset;
                    point._setPreviousDisplayValue(previous);
                    point._setDisplayValue(current);
                }
            }
        }

        /// <summary>
        /// Empty override, so this layout computes no percentages.
        /// </summary>
        protected override void ComputePercentages(List<ICartesianSeriesView> seriesViews, string name1, string name2)
        {
        }

        private sealed class WaterfallAccumulator
        {
            public List<double?> Values;

            public BucketDictionary<double?, double?> Totals;

            public WaterfallAccumulator()
            {
            }

            /// <summary>
            /// Sums values per series into Values and per x index into Totals across all series,
            /// with null values replaced by the embedded constant. With two series holding 4 and 3
            /// at the same x index, the first point sets the total to 4 and shows 4; the second
            /// gets previous 4, raises the total to 7 and shows 7.
            /// </summary>
            internal void AccumulatePoint(ICartesianSeriesView series, int seriesIndex)
            {
                foreach (IPointView point in series._filterPointViews()) {
                    double? xIndex = point._getXValueIndex();
                    double? value = point._value();
                    if (!value.HasValue) {
                        value = EmbeddedArrays.GetDouble(0);
                    }
                    double? seriesTotal = ArrayExtensions.Get<double?>(Values, seriesIndex);
                    if (!seriesTotal.HasValue) {
                        ArrayExtensions.Set<double?>(Values, seriesIndex, value);
                    } else {
                        ArrayExtensions.Set<double?>(Values, seriesIndex, seriesTotal.Value + value.Value);
                    }
                    double? total = Totals._get(xIndex);
                    if (total.HasValue) {
                        point._setPreviousDisplayValue(total);
                    }
                    if (!total.HasValue) {
                        Totals._set(xIndex, value);
                    } else {
                        Totals._set(xIndex, total.Value + value.Value);
                    }
                    point._setDisplayValue(Totals._get(xIndex));
                }
            }
        }
    }
}
