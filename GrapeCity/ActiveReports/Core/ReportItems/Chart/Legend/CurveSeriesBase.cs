/*
 * Holds the state and behaviour shared by legend curves: a series, its source points, a style, and
 * the Points and segment lists that each derived constructor fills in. Drawing uses Points as a
 * closed polygon or an open polyline. Hit testing measures the distance from a query point to each
 * line of the segments or of Points, against a padding derived from the stroke width. Derived
 * constructors must set Points, SegmentXs and SegmentYs before any other member is called, because
 * no member checks them for null.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class CurveSeriesBase<T0, T1> : IPointLayoutB, IHitTestable3, ISegmentedPathData, IPathGeometry, IPointsProvider, IInterfaceQueryable
        where T0 : IRunBuilderLegacy
        where T1 : bha
    {
        protected readonly T0 Series;
        protected readonly List<T1> SourcePoints;
        private readonly IStyle2 Style;
        /// <summary>
        /// Points and the segment lists are built separately and need not hold the same points; in
        /// PolylineCurve, for example, each segment holds just two consecutive points.
        /// </summary>
        protected List<IPoint2> Points;
        protected List<List<double>> SegmentXs;
        protected List<List<double>> SegmentYs;

        public CurveSeriesBase(T0 a, List<T1> b, IStyle2 c)
        {
            Series = a;
            SourcePoints = b;
            Style = c;
        }
        public IRunBuilderLegacy _getSeriesCurve()
        {
            return (IRunBuilderLegacy)Series;
        }
        public IStyle2 _getStyle()
        {
            return Style;
        }
        public void _drawCurve(IChartRenderer a, IRenderContext b)
        {
            var i = _getPoints();
            var c = i.Map(j => j.x);
            var d = i.Map(j => j.y);
            var e = MathHelper.hux(c.Count, d.Count);
            // Nothing is drawn with fewer than two points. When the first and last points
            // coincide, as in (0,0),(2,1),(0,0), the path is drawn as a polygon; otherwise it is
            // drawn as open lines.
            if (e > 1) {
                if (c.Get(0) == c.Get(e - 1) && d.Get(0) == d.Get(e - 1)) {
                    a.drawPolygon(c, d, null, null);
                }
                else {
                    a.drawLines(c, d, null, null);
                }
            }
        }
        public void _traverseSymbolPoint<TContext>(bgi<bha, TContext> a, TContext b) where TContext : IHitItem
        {
            // The walk goes over SourcePoints, not Points, so the callback gets the source index,
            // counting points dropped for null or NaN coordinates. A non-null context with _cancel
            // set stops the walk after the current call.
            for (int n = 0; n < SourcePoints.Count; n++)
            {
                a((bha)SourcePoints.Get(n), n, b);
                if (b != null && b._cancel) break;
            }
        }
        /// <summary>
        /// Counts source points, so it can exceed _getPointsLength when some source coordinates
        /// were invalid.
        /// </summary>
        public double _getPointViewsLength()
        {
            return SourcePoints.Count;

        }
        public IInterfaceQueryable queryInterface(string a)
        {
            // Only one specific name returns this object; any other name returns null.
            if (a == "") return this;
            return null;
        }
        public List<List<double>> _getSegmentXs()
        {
            return SegmentXs;
        }
        public List<List<double>> _getSegmentYs()
        {
            return SegmentYs;
        }
        public double _getSegmentCount()
        {
            return MathHelper.hux(SegmentXs.Count, SegmentYs.Count);
        }
        public bool _isEmpty()
        {
            // The curve counts as empty when every segment in both coordinate lists has no
            // entries.
            var b = SegmentXs.every(x => x.Count == 0);
            var a = SegmentYs.every(x => x.Count == 0);
            return b && a;
        }
        public double _getSegmentLength()
        {
            return MathHelper.hux(SegmentXs.Count, SegmentYs.Count);
        }
        /// <summary>
        /// Returns the index of the first segment that has a line within the stroke-based padding
        /// of the point, or -1 if none does. A segment with fewer than two coordinates contributes
        /// no lines.
        /// </summary>
        public double _hittest(IPoint2 a)
        {
            for (int b = 0; b < _getSegmentLength(); b++)
            {
                var c = SegmentXs.Get(b);
                var d = SegmentYs.Get(b);
                for (var e = 0; e < MathHelper.hux(c.Count, d.Count) - 1; e++)
                {
                    if (GeometryHelper3._pointToLine(c.Get(e), d.Get(e), c.Get(e + 1), d.Get(e + 1), a.x, a.y) < GeometryHelper2._getAppropriateHitestPaddingBy(Style.strokeWidth))
                    {
                        return b;
                    }
                }
            }
            return -1;
        }
        public IPoint2 _getShapePoint(double a)
        {
            var b = _getPoints();
            // An index outside 0 to Count-1, including a negative one, gives null instead of
            // failing.
            if (0 <= a && a < b.Count) return b.Get(a);
            return null;
        }
        public double _getPointsLength()
        {
            return _getPoints().Count;
        }
        public List<IPoint2> _getPoints()
        {
            return Points;
        }
        /// <summary>
        /// Pairs the two lists by index, with the loop bound taken from MathHelper.hux of both
        /// counts.
        /// </summary>
        protected List<IPoint2> BuildPoints(List<double> a,List<double> b)
        {
            var
                d = default ( double );
            var c = new List<IPoint2>();
            d = MathHelper.hux(a.Count, b.Count);
            for (int e = 0; e < d; e++)
            {
                c.Append(GeometryFactory.buildPoint(a.Get(e), b.Get(e)));
            }
            return c;
        }
        /// <summary>
        /// Gives a non-null name only for LineHV, LineVH and None. Any other aspect returns null,
        /// which the derived constructors treat as producing no geometry.
        /// </summary>
        protected string GetAspectName(LineAspect a)
        {
            if (a == LineAspect.LineHV) return "";
            if (a == LineAspect.LineVH) return "";
            if (a == LineAspect.None) return "";
            return null;
        }
        /// <summary>
        /// Returns null when the input is null or either coordinate is null or NaN, so an absent or
        /// invalid neighbour is passed on as null.
        /// </summary>
        protected IPoint2 ToShapePoint(IPointCoordinates a)
        {
            if (a != null)
            {
                var
                    b = a._getX();
                var
                    c = a._getY();
                if (b != null && c != null && !NumberUtil.isNaN(b) && !NumberUtil.isNaN(c)) return GeometryFactory.buildPoint(b.Value, c.Value);
            }
            return null;
        }
        /// <summary>
        /// Tests Points rather than the segment lists, and returns at the first line within the
        /// padding, so later lines are never checked. A hit on an inner line counts at once. On the
        /// first or last line, the result depends on the sign of a dot product between the vector
        /// from that end point to (a, b) and the line's own vector. Fewer than two points give
        /// false.
        /// </summary>
        public virtual bool _contains(double a, double b)
        {
            var i = _getPoints();
            for (var j = 0; j < i.Count - 1; j++)
            {

                var k = GeometryHelper2._getAppropriateHitestPaddingBy(Style.strokeWidth);
                if (GeometryHelper3._pointToLine(i.Get(j).x, i.Get(j).y, i.Get(j + 1).x, i.Get(j + 1).y, a, b) < k)
                {
                    // With exactly two points the only line is both first and last, and this
                    // branch decides it.
                    if (j == 0)
                    {

                        return (VectorFactory._buildVectorByTwoPoints(i.Get(j).x, i.Get(j).y, a, b)._dot(VectorFactory._buildVectorByTwoPoints(i.Get(j + 1).x, i.Get(j + 1).y, i.Get(j).x, i.Get(j).y)) < 0);

                    }
                    else if (j == i.Count - 2)
                    {

                        return (VectorFactory._buildVectorByTwoPoints(i.Get(j + 1).x, i.Get(j + 1).y, a, b)._dot(VectorFactory._buildVectorByTwoPoints(i.Get(j).x, i.Get(j).y, i.Get(j + 1).x, i.Get(j + 1).y)) < 0);
                    }
                    else
                    {
                        return true;
                    }


                }
            }
            return false;
        }
    }
}
