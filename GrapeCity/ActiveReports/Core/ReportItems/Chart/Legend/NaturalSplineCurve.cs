/*
 * Builds legend curve geometry through SeriesAreaShape. The valid source coordinates go in
 * together with the series points just before and just after the run. The shape's coordinate lists
 * and segment lists then become the Points and segments that CurveSeriesBase draws and hit-tests.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class NaturalSplineCurve<T0> : CurveSeriesBase<IRunBuilderLegacy, T0>, PointStyleOption, IPointLayoutB, IHitTestable3, ISegmentedPathData, IPathGeometry, IPointsProvider, IInterfaceQueryable where T0 : bha
    {
        public NaturalSplineCurve(IRunBuilderLegacy a, List<T0> b, IStyle2 c) : base(a, b, c)
        {
            var xs = new List<double>();
            var ys = new List<double>();
            SourcePoints.forEach(d =>
            {
                var e = d._getX();
                var f = d._getY();
                // Both coordinates must be present and not NaN, so xs and ys stay aligned by
                // index.
                if (e != null && f != null && !NumberUtil.isNaN(e) && !NumberUtil.isNaN(f))
                {
                    xs.Append((double)e);
                    ys.Append((double)f);
                }
            });

            // The neighbours are fetched with false as the flag, unlike the true used by
            // CardinalSplineCurve. A missing or invalid neighbour becomes null through
            // ToShapePoint.
            var g = ToShapePoint(Series._getPrePoint(b.Get(0), false));
            var h = ToShapePoint(Series._getNextPoint(b.Get(b.Count - 1), false));
            var i = new SeriesAreaShape(xs, ys, g, h);
            // Points come from the shape's own lists, so their count can differ from the number of
            // valid source points.
            Points = BuildPoints(i._xs, i._ys);
            SegmentXs = i._getSegmentXs();
            SegmentYs = i._getSegmentYs();
        }
    }
}
