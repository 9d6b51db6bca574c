/*
 * Geometry helpers for legend shapes: a test of whether a point lies inside an angular slice of a
 * ring, and the axis-aligned box that encloses a list of points.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GeometryUtil
    {
        /// <summary>
        /// Center is (a, b), c is the outer radius, d the inner radius, e the start angle and f the
        /// sweep, all in radians. A point exactly on either radius counts as inside.
        /// </summary>
        public static bool _donutContains(double a, double b, double c, double d, double e, double f, IPoint2 g)
        {
            double h;
            h = g.x - a;
            double i;
            i = g.y - b;
            double j;
            j = Math.Sqrt(h * h + i * i);
            // Radial test first: with center (0,0), inner 5 and outer 10, point (3,4) is at
            // distance 5, so it passes.
            if (((j < d) || (j > c)))
            {
                return false;
            }
            // A sweep of a full turn or more covers the whole ring, so the angle check is skipped.
            if (f >= Math.PI * 2.0f)
            {
                return true;
            }
            return GeometryHelper3._isAngleInRange(GeometryHelper3._normalizeRadian(Math.Atan2(i, h)), GeometryHelper3._normalizeRadian(e), GeometryHelper3._normalizeRadian(e + f));
        }

        public static IRectangle _getBoundingBoxFromPoints(List<IPoint2> a)
        {
            // An empty list gives a zero-size rectangle at the origin.
            if (!(a.Count > 0))
            {
                return GeometryFactory.buildRectangle(0, 0, 0, 0);
            }
            var b = Double.PositiveInfinity;
            var c = Double.NegativeInfinity;
            var d = Double.PositiveInfinity;
            var e = Double.NegativeInfinity;
            {
                var f = a.GetEnumerator();
                try
                {
                    while ((f.MoveNext()))
                    {
                        var g = f.Current;
                        b = Math.Min(g.x, b);
                        c = Math.Max(g.x, c);
                        d = Math.Min(g.y, d);
                        e = Math.Max(g.y, e);
                    }
                }
                finally
                {
                    f.Dispose();
                }
            }
            // For points (1,5) and (4,2) the box is left 1, top 2, width 3, height 3.
            return GeometryFactory.buildRectangle(b, d, c - b, e - d);
        }
    }
}
