/*
 * Provides the static 2D geometry for placing pie labels: rotating points, testing angles against
 * arcs, and deciding whether label rectangles and leader lines overlap. A segment whose offset is
 * above 1 is treated as a thick band and turned into a rotated rectangle through GetLineInfo and
 * BuildLineRectangle. An offset of 1 or less is treated as a zero-width line.
 * Rectangle-versus-polyline tests first rotate the polyline into the rectangle's own frame, so
 * IsSegmentCrossingRectangle can test an axis-aligned box. Thin-versus-thin segments go through
 * the orientation test in isTwoLineIntersect, and isBetween underlies most range checks; no method
 * keeps state.
 */
using System;
using System.Collections.Generic;
using asg=GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// 用于渲染Pie图表的工具类
    /// </summary>
    internal class GeometryHelper
    {
        /// <summary>
        /// 根据中心点向量 做点的偏移
        /// </summary>
        public static IPoint2 rotatePoint(double px, double py, double cx, double cy, double angle)
        {
            // Shifts the point so the centre becomes the origin, rotates it there, then adds the
            // centre back. For example, rotating (2,1) about (1,1) by a quarter turn maps the
            // offset (1,0) to (0,1), giving (1,2).
            IPoint2 point = RotateAroundOrigin(px - cx, py - cy, angle);
            return GeometryFactory.buildPoint(point.x + cx, point.y + cy);
        }
        /// <summary>
        /// 以原点为圆心 做坐标偏转
        /// </summary>
        private static IPoint2 RotateAroundOrigin(double x0, double y0, double angle)
        {
            double num = MathHelper.sin(angle);
            double num2 = MathHelper.cos(angle);
            // Applies the rotation matrix [cos −sin; sin cos] to (x0, y0), so a positive angle
            // turns the +x axis toward +y.
            return GeometryFactory.buildPoint(x0 * num2 - y0 * num, x0 * num + y0 * num2);
        }

        /// <summary>
        /// Inclusive range test that accepts the bounds in either order. With value 5, both (0,10)
        /// and (10,0) return true, and a value equal to either bound also returns true.
        /// </summary>
        public static bool isBetween(double value, double bound1, double bound2)
        {
            if (bound1 <= value)
            {
                return bound2 >= value || bound1 >= value;
            }
            return bound2 <= value;
        }

        /// <summary>
        /// 求解两点连线的弧度（0 到 2π）
        /// </summary>
        public static double __getAngleByPoints(IPoint2 a, IPoint2 b)
        {
            //计算弧度
            double num = MathHelper.atan2(a.y - b.y, a.x - b.x);
            // Negative atan2 results are shifted up by HashHelper.TwoPi, so a direction below the
            // x axis maps into the non-negative range.
            if (num < 0.0)
            {
                num += HashHelper.TwoPi;
            }
            return num;
        }
        /// <summary>
        /// Also tries the angle shifted by one TwoPi in each direction, so an arc whose bounds
        /// straddle the wrap point still matches an angle given on the other side of it.
        /// </summary>
        public static bool __isFitAngle(double angle, double startAngle, double endAngle)
        {
            return isBetween(angle, startAngle, endAngle) || isBetween(angle + HashHelper.TwoPi, startAngle, endAngle) || isBetween(angle - HashHelper.TwoPi, startAngle, endAngle);
        }

        /// <summary>
        /// 求解给定线的 线段距离 弧度和 中点
        /// </summary>
        private static List<object> GetLineInfo(IPoint2 st, IPoint2 ed)
        {
            double x = st.x;
            double y = st.y;
            double x2 = ed.x;
            double y2 = ed.y;
            // The fixed order is length, direction angle from st to ed, then midpoint;
            // BuildLineRectangle reads them back by index 0, 1 and 2, so the order must not
            // change. For (0,0)-(4,0) the result is 4, 0 and (2,0).
            return new List<object>
            {
                _lineSpace(st, ed),
                MathHelper.atan2(y2 - y, x2 - x),
                GeometryFactory.buildPoint((x + x2) / 2.0, (y + y2) / 2.0)
            };
        }
        private static RotatedRectangle BuildLineRectangle(IPoint2 st, IPoint2 ed, double offset)
        {
            //矩形相关计算
            List<object> list = GetLineInfo(st, ed);
            double num = Convert.ToDouble(ArrayExtensions.Get(list, 0));
            // Index 1 is the direction angle, even though the variable is named size.
            double size = Convert.ToDouble(ArrayExtensions.Get(list, 1));
            IPoint2 center = ArrayExtensions.Get(list, 2) as IPoint2;
            double x = center.x;
            double y = center.y;
            // Passes the midpoint x and y, then the segment length, the offset and the angle, in
            // that argument order.
            return new RotatedRectangle(x, y, num, offset, size);
        }
        /// <summary>
        /// 判断 矩形和不规则线段集合 是否相交
        /// </summary>
        public static bool _isRectangleShapeIntersectsWithLines(RotatedRectangle rect, List<IPoint2> linePoints, double offset)
        {
            // A null list or a single point forms no segment, so the result is false.
            if (linePoints != null && linePoints.Count > 1)
            {
                // Offsets above 1 turn each segment into its own rotated rectangle. An offset of 1
                // or less sends the points to the thin polyline test instead.
                if (offset > 1.0)
                {
                    double num = linePoints.Count - 1;
                    int i = 0;

                    //判断相邻两点
                    while (i < num)
                    {
                        // Consecutive points i and i+1 form one band at a time, so each bend of
                        // the polyline is tested separately and the first overlap returns true.
                        RotatedRectangle lineRect = BuildLineRectangle(ArrayExtensions.Get(linePoints, i), ArrayExtensions.Get(linePoints, i + 1), offset);
                        if (GeometryHelper2._whetherIntersect(rect, lineRect))
                        {
                            return true;
                        }
                        i++;
                    }
                }
                else
                {
                    return IsRectangleIntersectsPolyline(rect, linePoints);
                }
            }
            return false;
        }
        /// <summary>
        /// 判断 矩形和不规则线段集合 是否相交
        /// </summary>
        private static bool IsRectangleIntersectsPolyline(RotatedRectangle rect, List<IPoint2> polygon)
        {
            if (polygon != null && polygon.Count > 1)
            {
                double angle = rect.angle;
                IPoint2 center = rect.center;
                ISize size = rect.size;
                //计算 原矩形的 一个虚拟矩形的 位置信息
                IRectangle rectangle = GeometryFactory.buildRectangle(center.x - size.width / 2.0, center.y - size.height / 2.0, size.width, size.height);
                // Rotating every point by -angle about the rectangle's centre undoes the
                // rectangle's rotation while keeping relative positions. The rotated rectangle can
                // then be tested as the axis-aligned box above.
                List<IPoint2> list = ArrayExtensions.Map(polygon, (IPoint2 d) => rotatePoint(d.x, d.y, center.x, center.y, -angle));
                double num = list.Count - 1.0;
                //判断是否相交  折线分段 判断是否与矩形相交
                for (int i = 0; i < num; i++)
                {
                    if (IsSegmentCrossingRectangle(rectangle, ArrayExtensions.Get(list, i), ArrayExtensions.Get(list, i + 1)))
                    {
                        return true;
                    }
                }
            }
            return false;
        }
        #region __analyse

        /// <summary>
        /// 判断 矩形 和 线段之间是否相交
        /// </summary>
        private static bool IsSegmentCrossingRectangle(IRectangle rect, IPoint2 a, IPoint2 b)
        {
            // Reports whether segment a-b meets one of the rectangle's edge lines within that
            // edge's extent. It finds where the segment crosses x = left/right or y = top/bottom
            // and checks that the crossing lies inside the other axis' span. A segment lying
            // wholly inside the box without reaching an edge line gives false.
            double x = a.x;
            double y = a.y;
            double x2 = b.x;
            double y2 = b.y;
            double left = rect.left;
            double right = rect.right;
            double top = rect.top;
            double bottom = rect.bottom;

            //线段
            double num2 = x2 - x;

            //线段是否跨过矩形的 top 和 bottom
            bool result = isBetween(top, y, y2);
            bool result2 = isBetween(bottom, y, y2);

            // For a vertical segment, dx is 0 and the slope formulas below would divide by it.
            // Instead, it hits only if its x lies between left and right and its y span reaches
            // top or bottom.
            if (num2 == 0.0)
            {
                //与矩形 left right 平行
                if (isBetween(x, left, right))
                {
                    return result || result2;
                }
                return false;
            }

            double num = y2 - y;
            //线段是否跨过矩形的 left 和 right
            bool result3 = isBetween(left, x, x2);
            bool result4 = isBetween(right, x, x2);

            // For a horizontal segment, dy is 0, so the division by it further down is avoided. It
            // hits only if its y lies between top and bottom and its x span reaches left or right.
            if (num == 0.0)
            {
                //与矩形的 top 和 bottom 平行
                if (isBetween(y, top, bottom))
                {
                    return result3 || result4;
                }
                return false;
            }

            //线段不平行于矩形边  按照数学方法来处理
            if (result3 || result4)
            {
                // Computes the y offset where the segment meets the vertical edge: left if it is
                // spanned, otherwise right. For (0,0)-(10,10) against left 2, right 4, top 3 and
                // bottom 5, the left edge gives y = 2, which is outside 3..5.
                double num4 = num * ((result3 ? left : right) - x) / num2;

                //线段 和 left(right) 线 的交点 在 矩形内 --》相交
                if (isBetween(y + num4, top, bottom))
                {
                    return true;
                }

                // When both vertical edges are spanned, the first check used left, so right is
                // tried as well. In the example above this gives y = 4, which is inside, so the
                // result is true.
                if (result3 && result4)
                {
                    num4 = num * (right - x) / num2;
                    if (isBetween(y + num4, top, bottom))
                    {
                        return true;
                    }
                }
            }

            //线段 和 top(bottom) 线 的交点 在 矩形内 --》相交
            if (result || result2)
            {
                // Computes the x where the segment meets top, or bottom if top is not spanned, as
                // (edgeY - y)·dx/dy + x, then checks it against left..right.
                if (isBetween(((result ? top : bottom) - y) * num2 / num + x, left, right))
                {
                    return true;
                }
                // When both horizontal edges are spanned, the first check used top, so bottom is
                // tried as well.
                if (result && result2)
                {
                    if (isBetween((bottom - y) * num2 / num + x, left, right))
                    {
                        return true;
                    }
                }
            }
            return false;
        }

        #endregion

        /// <summary>
        /// 两个坐标系集合 做判断 是否有相交
        /// </summary>
        public static bool __isLinesIntersect(List<IPoint2> one, double lspacingOne, List<IPoint2> two, double lspacingTwo)
        {
            // Tests every segment of one against every segment of two, n×m pairs, each with its
            // own thickness, and returns on the first hit. A null list, or a list with fewer than
            // two points, gives false.
            if (one != null && two != null)
            {
                double num = one.Count - 1.0;
                double num2 = two.Count - 1.0;
                if (num > 0.0 && num2 > 0.0)
                {
                    for (int i = 0; i < num; i++)
                    {
                        IPoint2 a = ArrayExtensions.Get(one, i);
                        IPoint2 b = ArrayExtensions.Get(one, i + 1);
                        for (int j = 0; j < num2; j++)
                        {
                            IPoint2 c = ArrayExtensions.Get(two, j);
                            IPoint2 d = ArrayExtensions.Get(two, j + 1);
                            if (IsThickSegmentsIntersect(a, b, lspacingOne, c, d, lspacingTwo))
                            {
                                return true;
                            }
                        }
                    }
                }
            }
            return false;
        }

        #region __analyse

        /// <summary>
        /// 判断点 是否在两点构成的矩形之间
        /// </summary>
        private static bool IsPointInBounds(IPoint2 p0, IPoint2 p1, IPoint2 p2)
        {
            // Returns true when p1 lies in the bounding box of p0 and p2. It is called only after
            // a collinearity check, where this means p1 lies on segment p0-p2.
            return isBetween(p1.x, p0.x, p2.x) && isBetween(p1.y, p0.y, p2.y);
        }
        /// <summary>
        /// 计算 p0 p1 p2 三点的方向 0 共线 1 顺时针 2 逆时针
        /// </summary>
        private static double GetOrientation(IPoint2 p0, IPoint2 p1, IPoint2 p2)
        {
            // Uses the sign of the cross product of p0→p1 and p1→p2. For example, (0,0), (1,0),
            // (1,1) gives 0·0 − 1·1 = −1, which returns 2.
            double num = (p1.y - p0.y) * (p2.x - p1.x) - (p1.x - p0.x) * (p2.y - p1.y);
            if (num == 0.0)
            {
                return 0.0;
            }
            return (!(num > 0.0)) ? 2.0 : 1.0;
        }
        /// <summary>
        /// 判断两线段是否相交
        /// </summary>
        public static bool isTwoLineIntersect(IPoint2 p1, IPoint2 q1, IPoint2 p2, IPoint2 q2)
        {
            //参考文章地址： https://www.geeksforgeeks.org/check-if-two-given-line-segments-intersect/
            double num = GetOrientation(p1, q1, p2);
            double num2 = GetOrientation(p1, q1, q2);
            double num3 = GetOrientation(p2, q2, p1);
            double num4 = GetOrientation(p2, q2, q1);
            // In the general case, each segment's endpoints lie on different sides of the other
            // segment's line. Because the codes are compared for inequality, an endpoint lying
            // exactly on the other line (code 0) also counts. The diagonals (0,0)-(2,2) and
            // (0,2)-(2,0) give codes 2,1 and 1,2, so the result is true.
            if (num != num2 && num3 != num4)
            {
                return true;
            }
            //共线的情况
            if (num == 0.0)
            {
                if (IsPointInBounds(p1, p2, q1))
                {
                    return true;
                }
            }
            if (num2 == 0.0)
            {
                if (IsPointInBounds(p1, q2, q1))
                {
                    return true;
                }
            }
            if (num3 == 0.0)
            {
                if (IsPointInBounds(p2, p1, q2))
                {
                    return true;
                }
            }
            if (num4 == 0.0)
            {
                if (IsPointInBounds(p2, q1, q2))
                {
                    return true;
                }
            }
            return false;
        }

        #endregion

        #region __analyse

        /// <summary>
        /// 判断两条带宽度的线段是否相交
        /// </summary>
        private static bool IsThickSegmentsIntersect(IPoint2 point1, IPoint2 point2, double offset1, IPoint2 point3, IPoint2 point4, double offset2)
        {
            double num = offset1;
            double num2 = offset2;

            // When both offsets are 1 or less, both segments are zero-width and get the exact
            // segment test.
            if (num <= 1.0 && num2 <= 1.0)
            {
                //两线相交
                return isTwoLineIntersect(point1, point2, point3, point4);
            }
            // The first segment becomes a rectangle, and the second keeps its own offset. If that
            // offset is also above 1, the call goes on to a rectangle-versus-rectangle test.
            if (num > 1.0)
            {
                RotatedRectangle rect = BuildLineRectangle(point1, point2, num);
                List<IPoint2> linePoints = new List<IPoint2>
                {
                    point3,
                    point4
                };
                return _isRectangleShapeIntersectsWithLines(rect, linePoints, num2);
            }
            // Only the second segment is thick here. The first passes an offset of at most 1, so
            // it takes the thin polyline path.
            RotatedRectangle rect2 = BuildLineRectangle(point3, point4, num2);
            List<IPoint2> linePoints2 = new List<IPoint2>
            {
                point1,
                point2
            };
            return _isRectangleShapeIntersectsWithLines(rect2, linePoints2, num);
        }

        #endregion

        /// <summary>
        /// 计算两点之间的距离
        /// </summary>
        public static double _lineSpace(IPoint2 start, IPoint2 end)
        {
            double x = start.x;
            double y = start.y;
            double x2 = end.x;
            double y2 = end.y;
            double num = x - x2;
            double num2 = y - y2;
            // Computes the Euclidean distance; (0,0) to (3,4) gives 5.
            double num3 = MathHelper.sqrt(num * num + num2 * num2);
            return num3;
        }
        /// <summary>
        /// 业务工具方法 创建 PositionLabelResult 对象
        /// </summary>
        public static PositionLabelResult __getPositionlabelResult(asg.PositionLabelResultCode code, bool retry = true)
        {
            // success is set only when the code's integer value is 0, so callers choose just the
            // code. canRetry is true unless the caller passes false.
            return new PositionLabelResult
            {
                success = ((int)code == 0),
                resultCode = code,
                canRetry = retry
            };
        }
    }
}
