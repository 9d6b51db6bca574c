/*
 * Builds legend curve geometry for a line aspect. All the work happens in the constructor, so the
 * geometry is fixed once it is built. The coordinates of the source points are filtered and handed
 * to SegmentedSeriesData. That object's coordinate lists and segment lists become the Points and
 * segments that CurveSeriesBase draws and hit-tests.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AspectCurve<T0> : CurveSeriesBase<IRunBuilderLegacy, T0>, PointStyleOption, IPointLayoutB, IHitTestable3, ISegmentedPathData, IPathGeometry, IPointsProvider, IInterfaceQueryable where T0 : bha
    {
        public AspectCurve(IRunBuilderLegacy a, List<T0> b, IStyle2 c, LineAspect d, bool e) : base(a, b, c)
        {
            var xs = new List<double>();
            var ys = new List<double>();
            SourcePoints.forEach(f =>
            {
                var g = f._getX();
                var h = f._getY();
                // A pair is kept only when both coordinates are present and not NaN, so xs and ys
                // stay the same length and aligned by index.
                if (g != null && h != null && !NumberUtil.isNaN(g) && !NumberUtil.isNaN(h))
                {
                    xs.Append((double)g);
                    ys.Append((double)h);
                }
            });
            var i = base.GetAspectName(d);
            // GetAspectName gives a name only for LineHV, LineVH and None. Any other aspect leaves
            // the curve with no points and no segments, so it draws nothing and never hits.
            if (i != null)
            {
                var j = new SegmentedSeriesData(xs, ys, i, e);
                Points = BuildPoints(j._xs, j._ys);
                SegmentXs = j._getSegmentXs();
                SegmentYs = j._getSegmentYs();
            }
            else
            {
                Points = new List<IPoint2>();
                SegmentXs = new List<List<double>>();
                SegmentYs = new List<List<double>>();
            }
        }
    }
}
