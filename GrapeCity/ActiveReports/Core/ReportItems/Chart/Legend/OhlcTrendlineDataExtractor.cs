/*
 * Builds trendline input from one point slice by reading the price component named by v from each
 * candle. Filtered candles and candles with no value are skipped. Every kept candle adds its axis
 * x value, its y and itself at the same index of three parallel lists, which are returned as a
 * TrendlineData.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OhlcTrendlineDataExtractor
    {
        public static IChartSeriesData extract(CartesianPlotView3 pv, PointGroupDescriptor ps, string v)
        {
            List<double?> ys = new List<double?>();
            List<IPointView> points = new List<IPointView>();
            var pointViews = ArrayExtensions.asArray<CandleData>(ps._pointViews());
            // A null or empty slice yields null rather than empty data.
            if (((pointViews == null) || (pointViews.Count == 0)))
            {
                return null;
            }
            var xs = new List<double?>();
            foreach (var pv_ in pointViews)
            {
                if (!pv_._isFiltered())
                {
                    var d = GetPointValue(pv, pv_, v);
                    if (d.HasValue)
                    {
                        ArrayExtensions.Append(xs, TrendlineDataExtractor.getAxisXValue(pv_));
                        ArrayExtensions.Append(ys, d);
                        ArrayExtensions.Append(points, pv_);
                    }
                }
            }

            return new TrendlineData
            {
                Xs = xs,
                Ys = ys,
                points = points,
            };
        }

        private static double? GetPointValue(CartesianPlotView3 pv, CandleData pv_, string v)
        {
            var y = default(double?);
            if ((v == "high"))
            {
                y = pv_.high;
            }
            else if ((v == "low"))
            {
                y = pv_.low;
            }
            else if ((v == "open"))
            {
                y = pv_.open;
            }
            else if ((v == "close"))
            {
                y = pv_.close;
            }

            // A missing component becomes 0 only in ShowNulls.Zeros mode, so a candle without a
            // close then sits at y 0 on a close trendline. In other modes it stays null, and
            // extract leaves the candle out.
            if ((!y.HasValue && (pv._showNulls() == GrapeCity.DataVisualization.Options.ShowNulls.Zeros)))
            {
                y = 0;
            }

            return y;
        }
    }
}
