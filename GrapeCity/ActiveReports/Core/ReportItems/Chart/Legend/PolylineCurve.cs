/*
 * Builds a plain polyline for the legend. Each valid source point becomes a point in Points
 * directly, and each pair of consecutive points becomes its own two-point segment for hit testing.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PolylineCurve<T0> : CurveSeriesBase<IRunBuilderLegacy, T0>, PointStyleOption, IPointLayoutB, IHitTestable3, ISegmentedPathData, IPathGeometry, IPointsProvider, IInterfaceQueryable where T0 : bha
    {
        public PolylineCurve(IRunBuilderLegacy a, List<T0> b, IStyle2 c) : base(a, b, c)
        {
            Points = new List<IPoint2>();
            SourcePoints.forEach(d =>
            {
                var e = d._getX();
                var f = d._getY();
                // Source points with a missing or NaN coordinate are skipped, so Points may be
                // shorter than SourcePoints.
                if (e != null && f != null && !NumberUtil.isNaN(e) && !NumberUtil.isNaN(f))
                {
                    Points.Append(GeometryFactory.buildPoint(e.Value, f.Value));
                }

            });
            SegmentXs = new List<List<double>>();
            SegmentYs = new List<List<double>>();
            // n valid points give n-1 segments, and zero or one valid point leaves both segment
            // lists empty. For example, three points give segments 0-1 and 1-2, so _hittest can
            // only return 0, 1 or -1.
            for (int d = 0; d < Points.Count - 1; d++)
            {
                var e = new List<IPoint2> { Points.Get(d), Points.Get(d + 1) };
                SegmentXs.Append(new [] { e.Map(p => p.x) });
                SegmentYs.Append(new [] { e.Map(p => p.y) });
            }
        }
    }
}
