using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointCalculator
    {
        public static Vector2D _endPoint(double x, double y, Vector2D vector, double magnitude)
        {
            // The point lies magnitude units from (x,y) along vector. A zero vector gives NaN
            // coordinates.
            return vector._normalize(magnitude).Add(VectorFactory._buildVector(x, y));
        }

        /// <param name="xList">X list. All points of a polygon's X values, incase of applying to arbitrary multi-side-polygon</param>
        /// <param name="yList">Y list. All points of a polygon's Y values.</param>
        /// <param name="vector">method vector. A Ray point to VectorSpace</param>
        /// <returns>IVector</returns>
        public static Vector2D _farthestPoint(List<double> xList, List<double> yList, Vector2D vector)
        {
            if (xList.Count != yList.Count)
                throw new ChartException2(ErrorCode.InvalidArguments);
            Vector2D ret = VectorFactory._buildZeroVector();
            // The comparison is strict, so on a tie the earliest vertex wins. If the lists are
            // empty, or every dot is NaN, the zero vector is returned.
            double maxDot = double.MinValue, dot;
            for (int i = 0; i < xList.Count; i++)
            {
                Vector2D v = VectorFactory._buildVector(xList[i], yList[i]);
                dot = vector.Dot(v);
                if (!(dot > maxDot))
                    continue;
                maxDot = dot;
                ret = v;
            }
            return ret;
        }
    }
}
