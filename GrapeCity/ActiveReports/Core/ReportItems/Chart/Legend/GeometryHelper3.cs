/*
 * Static 2D hit-testing and angle helpers. They test whether a point lies in an ellipse, a
 * rectangle or a polygon, measure point-to-segment distance, and check or wrap angles.
 * _pointInPolygon first rejects points outside the polygon's bounding box, which it gets from the
 * private min/max scans and _pointInRectangle. It then sums per-edge crossing values from
 * _edgeAngle along a horizontal ray running right from the point; any nonzero sum means inside. No
 * state is kept between calls.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GeometryHelper3
    {
        #region top common
        public static bool _pointInEllipse(double centerX, double centerY, double radiusX, double radiusY, double x, double y)
        {
            double dx = x - centerX;
            double dy = y - centerY;
            // Axis-aligned ellipse test with the boundary counted as inside: center (0,0), radii 2
            // and 1, point (1,0.5) gives 0.25+0.25=0.5, so it is inside.
            return dx * dx / (radiusX * radiusX) + dy * dy / (radiusY * radiusY) <= 1;
        }
        #endregion

        public static bool _pointInRectangle(double left, double top, double width, double height, double x, double y)
        {
            if (left <= x && x <= left + width && top <= y && y <= top + height)
                return true;
            else
                return false;
        }

        public static bool _pointInPolygon(List<double> xList, List<double> yList, double x, double y)
        {
            if (xList.Count != yList.Count)
                throw new ChartException2(ErrorCode.InvalidArguments);
            // Empty lists give double.MaxValue as min and double.MinValue as max, so the
            // bounding-box test below rejects ordinary points.
            double MinX = _getMinValue(xList);
            double MinY = _getMinValue(yList);
            double MaxX = _getMaxValue(xList);
            double MaxY = _getMaxValue(yList);

            if (!_pointInRectangle(MinX, MinY, MaxX - MinX, MaxY - MinY, x, y))
                return false;
            double angleSum = 0;//交角和
            // a trails i, so the first edge runs from the last vertex to the first and the polygon
            // is closed.
            for (int i = 0, count = xList.Count, a = count - 1; i < count; a = i++)
            {
                angleSum += _edgeAngle(xList[a], yList[a],
                    xList[i], yList[i],
                    x, y);
            }
            // Square (0,0),(2,0),(2,2),(0,2) with point (1,1): only edge (2,0)->(2,2) crosses
            // right of x, adding 1. The sum is nonzero, so the point is inside, whichever way the
            // polygon winds.
            return angleSum != 0;
        }

        public static double _pointToLine(double x1, double y1, double x2, double y2, double x, double y)
        {
            double C = Math.Sqrt((x1 - x2) * (x1 - x2) + (y1 - y2) * (y1 - y2));//直线长
            double A = Math.Sqrt((x1 - x) * (x1 - x) + (y1 - y) * (y1 - y));//到点1的距离
            double B = Math.Sqrt((x2 - x) * (x2 - x) + (y2 - y) * (y2 - y));//到点2的距离

            if (B + A == C)
                return 0;
            if (C <= 0.000001)
                return A;
            // If the angle at endpoint 1 is right or obtuse, the nearest point is endpoint 1
            // itself; the next check mirrors this for endpoint 2.
            if (B * B >= C * C + A * A)
                return A;
            if (A * A >= C * C + B * B)
                return B;
            // Heron's formula gives the triangle area, and the height over C is the distance:
            // (0,0)-(4,0) with point (2,3) gives area 6 and result 3.
            double p = (C + A + B) / 2;
            double space = Math.Sqrt(p * (p - C) * (p - A) * (p - B));
            return 2 * space / C;
        }
        #region Angle
        public static bool _isAngleInRange(double angle, double min, double max) // 0~360
        {
            if (min < max)
                return min <= angle && angle <= max;
            // min > max means the range wraps through 0: min 300, max 30 accepts 10. When min
            // equals max, either comparison holds, so any angle passes.
            return min <= angle || angle <= max;
        }

        /// <summary>
        /// 规范化弧度到0∽2π范围内
        /// </summary>
        /// <param name="radian">弧度</param>
        /// <returns>规范化后的弧度</returns>
        public static double _normalizeRadian(double radian)
        {
            radian %= HashHelper.TwoPi;
            // C# % keeps the dividend's sign, so a negative remainder is shifted up one period:
            // -π/2 becomes 3π/2.
            return radian < 0 ? radian + HashHelper.TwoPi : radian;
        }
        #endregion

        private static double _getMinValue(List<double> valueList)
        {
            double min = double.MaxValue;
            for (int i = 0; i < valueList.Count; i++)
                if (min > valueList[i])
                    min = valueList[i];
            return min;
        }

        private static double _getMaxValue(List<double> valueList)
        {
            double max = double.MinValue;
            for (int i = 0; i < valueList.Count; i++)
                if (max < valueList[i])
                    max = valueList[i];
            return max;
        }

        private static double _edgeAngle(double x1, double y1, double x2, double y2, double x, double y)
        {
            if (y1 == y2)
                return 0.0;

                #region 20150112 perf
            // Both factors share a sign only when y is strictly above or below both ends, so the
            // edge cannot meet the horizontal ray.
            if ((y-y1)*(y-y2) > 0)
                #endregion
                return 0;

            // y1 != y2，分母不会为0
            double ratio = (y - y1) / (y2 - y1);
            if (ratio * (x2 - x1) + x1 <= x) // 交点在指定点的左侧，表示射线左侧范围内没有边界
                return 0;

            // y1 != y2，下面肯定不会出现分母为0的情况
            int y2_y1_sign = y1 < y2 ? 1 : -1;
            // A ray through a vertex hits both adjacent edges at ratio 0 or 1. Weighting each by
            // 0.5 makes the pair add up to one crossing.
            return (
                ratio == 0 || ratio == 1 ? 0.5 * y2_y1_sign : // 相当于向左旋转了 180°，而非 360°
                y2_y1_sign);
        }
    }
}
