/*
 * Groups a series' points into slices that trendlines fit one by one. When splitting is requested
 * and the value field is an OhlcDefinition, it returns four slices named high, low, open and
 * close, in that order. Otherwise it returns a single slice holding every original point under the
 * value field's identifier.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OhlcSeriesPointBuilder : SeriesPointBuilder
    {
        protected override List<PointGroupDescriptor> CreatePointViews(List<IPointView> originalPoints, ICartesianSeriesView seriesView, IFilterableEncoding valueField, bool splitOhlc)
        {
            var ret = new List<PointGroupDescriptor>();
            if (splitOhlc)
            {
                if ((valueField is OhlcDefinition))
                {
                    var points = ArrayExtensions.asArray<CandlestickPoint2>(originalPoints);
                    // Each slice drops only the points whose own component is NaN, so slices can
                    // differ in size. With three points and one NaN high, the high slice holds two
                    // points.
                    ArrayExtensions.Append(ret, new PointGroupDescriptor(ArrayExtensions.asArray<IPointView>(ArrayExtensions.filter(points, a => !NumberUtil.isNaN(a.high))), "high", seriesView, false, false));
                    ArrayExtensions.Append(ret, new PointGroupDescriptor(ArrayExtensions.asArray<IPointView>(ArrayExtensions.filter(points, a => !NumberUtil.isNaN(a.low))), "low", seriesView, false, false));
                    ArrayExtensions.Append(ret, new PointGroupDescriptor(ArrayExtensions.asArray<IPointView>(ArrayExtensions.filter(points, a => !NumberUtil.isNaN(a.open))), "open", seriesView, false, false));
                    ArrayExtensions.Append(ret, new PointGroupDescriptor(ArrayExtensions.asArray<IPointView>(ArrayExtensions.filter(points, a => !NumberUtil.isNaN(a.close))), "close", seriesView, false, false));
                    return ret;
                }
            }
            // This is also the path taken when splitOhlc is false.
            ArrayExtensions.Append(ret, new PointGroupDescriptor(originalPoints, valueField._getIdentifier(), seriesView, false, false));
            return ret;
        }
    }
}
