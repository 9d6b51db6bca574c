/*
 * Builds legend curve geometry for a line aspect with extra shaping parameters, all in the
 * constructor. The valid source coordinates, the aspect name, a flag and two numbers go to
 * AspectAreaShape. Its coordinate lists and segment lists then become the Points and segments that
 * CurveSeriesBase draws and hit-tests.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TensionAspectCurve<T0> : CurveSeriesBase<IRunBuilderLegacy, T0>, PointStyleOption, IPointLayoutB, IHitTestable3, ISegmentedPathData, IPathGeometry, IPointsProvider, IInterfaceQueryable where T0 : bha 
    {
        public TensionAspectCurve(IRunBuilderLegacy a, List<T0> b, IStyle2 c, LineAspect d, bool e, double f , double g ) : base(a, b, c)
        {
            var xs = new List<double>();
            var ys = new List<double>();
            SourcePoints.forEach(h =>
            {
                var i = h._getX();
                var j = h._getY();
                // Both coordinates must be present and not NaN, keeping xs and ys aligned by
                // index.
                if (i != null && j != null && !NumberUtil.isNaN(i) && !NumberUtil.isNaN(j))
                {
                    xs.Append((double)i);
                    ys.Append((double)j);
                }
            });
            // Only LineHV, LineVH and None give a name; any other aspect leaves the points and
            // segments empty, so nothing is drawn or hit.
            var k = base.GetAspectName(d);
            if (k != null)
            {
                // The flag e and the numbers f and g are passed to AspectAreaShape unchanged, and
                // this class does not read them itself.
                var l = new AspectAreaShape(xs, ys, k, e,f,g);
                Points = BuildPoints(l._xs, l._ys);
                SegmentXs = l._getSegmentXs();
                SegmentYs = l._getSegmentYs();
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
