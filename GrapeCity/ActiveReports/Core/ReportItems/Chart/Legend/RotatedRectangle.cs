/*
 * Models a rectangle by its center, size and rotation angle in radians, and derives its four
 * corners lazily through a Matrix2D, caching them until a translation clears the cache. Four
 * static factories place a rectangle of a given size and angle relative to a connecting point on
 * its left, right, top or bottom side, using plain axis offsets when the angle is near horizontal
 * or vertical. The cached corners feed the bounding-box, containment and intersection tests. The
 * last two wrap the corners in a PolygonShape3, and two unrotated rectangles short-circuit to a
 * plain rectangle test.
 */
using System.Linq;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RotatedRectangle : ShapeBase3, IRotatedRectShape
    {
        private readonly IPoint2 _center;
        private readonly ISize _size;
        private readonly double _angle;
        /// <summary>
        /// True while the corner fields and _points match the current center; _translate clears it
        /// so the next corner access recomputes them.
        /// </summary>
        private bool _isComputed;
        private IPoint2 _leftTop;
        private IPoint2 _rightTop;
        private IPoint2 _leftBottom;
        private IPoint2 _rightBottom;
        private List<IPoint2> _points;

        #region 静态方法
        /// <summary>
        /// Steps from conn by half the width along the rotated width axis (cos, sin), then by half
        /// the height along the perpendicular. For ang = 30°, width 4, height 2 and conn (0,0):
        /// inter = (1.732, 1.0), then dir = (2.232, 0.134), which becomes the center.
        /// </summary>
        public static RotatedRectangle _fromLeftConnectingPoint(IPoint2 conn, ISize size, double ang)
        {
            // Near 0 or π, where sin is below 1e-8, the result is unrotated with angle 0 and its
            // center is half the width along +x from conn.
            if (System.Math.Abs(System.Math.Sin(ang)) < 1e-8)
            {
                return new RotatedRectangle(conn.x + size.width / 2, conn.y, size.width, size.height, 0);
            }
            var cos = System.Math.Cos(ang);
            var sin = System.Math.Sin(ang);
            // Near vertical, the rectangle's horizontal extent is its height, so the x offset uses
            // height / 2.
            if (System.Math.Abs(cos) < 1e-8)
            {
                if (sin > 0)
                {
                    return new RotatedRectangle(conn.x + size.height / 2, conn.y, size.width, size.height, 90 * System.Math.PI / 180);
                }
                return new RotatedRectangle(conn.x + size.height / 2, conn.y, size.width, size.height, System.Math.PI * EmbeddedArrays.GetDouble(45));
            }
            if (sin > 0)
            {
                var inter = GeometryFactory.buildPoint(conn.x + size.width * .5 * cos, conn.y + size.width * .5 * sin);
                var dir = GeometryFactory.buildPoint(inter.x + size.height * .5 * sin, inter.y - size.height * .5 * cos);
                return new RotatedRectangle(dir.x, dir.y, size.width, size.height, ang);
            }
            else
            {
                // With sin < 0 the perpendicular step becomes (-sin, cos), so its x part stays
                // positive, as in the sin > 0 branch.
                var inter = GeometryFactory.buildPoint(conn.x + size.width * .5 * cos, conn.y + size.width * .5 * sin);
                var dir = GeometryFactory.buildPoint(inter.x - size.height * .5 * sin, inter.y + size.height * .5 * cos);
                return new RotatedRectangle(dir.x, dir.y, size.width, size.height, ang);
            }
        }

        /// <summary>
        /// Mirrors _fromLeftConnectingPoint: each offset is subtracted, so the center lies on the
        /// -x side of conn.
        /// </summary>
        public static RotatedRectangle _fromRightConnectingPoint(IPoint2 conn, ISize size, double ang)
        {
            if (System.Math.Abs(System.Math.Sin(ang)) < 1e-8)
            {
                return new RotatedRectangle(conn.x - size.width / 2, conn.y, size.width, size.height, 0);
            }
            var cos = System.Math.Cos(ang);
            var sin = System.Math.Sin(ang);
            if (System.Math.Abs(cos) < 1e-8)
            {
                if (sin > 0)
                {
                    return new RotatedRectangle(conn.x - size.height / 2, conn.y, size.width, size.height, 90 * System.Math.PI / 180);
                }
                return new RotatedRectangle(conn.x - size.height / 2, conn.y, size.width, size.height, System.Math.PI * EmbeddedArrays.GetDouble(45));
            }
            if (sin > 0)
            {
                var inter = GeometryFactory.buildPoint(conn.x - size.width * .5 * cos, conn.y - size.width * .5 * sin);
                var dir = GeometryFactory.buildPoint(inter.x - size.height * .5 * sin, inter.y + size.height * .5 * cos);
                return new RotatedRectangle(dir.x, dir.y, size.width, size.height, ang);
            }
            else
            {
                var inter = GeometryFactory.buildPoint(conn.x - size.width * .5 * cos, conn.y - size.width * .5 * sin);
                var dir = GeometryFactory.buildPoint(inter.x + size.height * .5 * sin, inter.y - size.height * .5 * cos);
                return new RotatedRectangle(dir.x, dir.y, size.width, size.height, ang);
            }
        }

        /// <summary>
        /// Offsets mainly along y: an unrotated result sits height / 2 from conn in +y, and a
        /// near-vertical one sits width / 2, since the extents swap.
        /// </summary>
        public static RotatedRectangle _fromTopConnectingPoint(IPoint2 conn, ISize size, double ang)
        {
            if (System.Math.Abs(System.Math.Sin(ang)) < 1e-8)
            {
                return new RotatedRectangle(conn.x, conn.y + size.height / 2, size.width, size.height, 0);
            }
            var cos = System.Math.Cos(ang);
            var sin = System.Math.Sin(ang);
            if (System.Math.Abs(cos) < 1e-8)
            {
                if (sin > 0)
                {
                    return new RotatedRectangle(conn.x, conn.y + size.width / 2, size.width, size.height, 90 * System.Math.PI / 180);
                }
                return new RotatedRectangle(conn.x, conn.y + size.width / 2, size.width, size.height, System.Math.PI * EmbeddedArrays.GetDouble(45));
            }
            if (sin > 0)
            {
                var inter = GeometryFactory.buildPoint(conn.x + size.width * .5 * cos, conn.y + size.width * .5 * sin);
                var dir = GeometryFactory.buildPoint(inter.x - size.height * .5 * sin, inter.y + size.height * .5 * cos);
                return new RotatedRectangle(dir.x, dir.y, size.width, size.height, ang);
            }
            else
            {
                // Here the width-axis step is subtracted, while the perpendicular step (-sin, cos)
                // is the same as in the sin > 0 branch.
                var inter = GeometryFactory.buildPoint(conn.x - size.width * .5 * cos, conn.y - size.width * .5 * sin);
                var dir = GeometryFactory.buildPoint(inter.x - size.height * .5 * sin, inter.y + size.height * .5 * cos);
                return new RotatedRectangle(dir.x, dir.y, size.width, size.height, ang);
            }
        }

        /// <summary>
        /// Mirrors _fromTopConnectingPoint with the near-horizontal and near-vertical y offsets
        /// negated.
        /// </summary>
        public static RotatedRectangle _fromBottomConnectingPoint(IPoint2 conn, ISize size, double ang)
        {
            if (System.Math.Abs(System.Math.Sin(ang)) < 1e-8)
            {
                return new RotatedRectangle(conn.x, conn.y - size.height / 2, size.width, size.height, 0);
            }
            var cos = System.Math.Cos(ang);
            var sin = System.Math.Sin(ang);
            if (System.Math.Abs(cos) < 1e-8)
            {
                if (sin > 0)
                {
                    return new RotatedRectangle(conn.x, conn.y - size.width / 2, size.width, size.height, 90 * System.Math.PI / 180);
                }
                return new RotatedRectangle(conn.x, conn.y - size.width / 2, size.width, size.height, System.Math.PI * EmbeddedArrays.GetDouble(45));
            }
            if (sin > 0)
            {
                // The width-axis step is subtracted for sin > 0 and added for sin < 0; the
                // perpendicular step is (sin, -cos) in both.
                var inter = GeometryFactory.buildPoint(conn.x - size.width * .5 * cos, conn.y - size.width * .5 * sin);
                var dir = GeometryFactory.buildPoint(inter.x + size.height * .5 * sin, inter.y - size.height * .5 * cos);
                return new RotatedRectangle(dir.x, dir.y, size.width, size.height, ang);
            }
            else
            {
                var inter = GeometryFactory.buildPoint(conn.x + size.width * .5 * cos, conn.y + size.width * .5 * sin);
                var dir = GeometryFactory.buildPoint(inter.x + size.height * .5 * sin, inter.y - size.height * .5 * cos);
                return new RotatedRectangle(dir.x, dir.y, size.width, size.height, ang);
            }
        }
        #endregion

        public IPoint2 center { get { return _center; } }

        public ISize size { get { return _size; } }

        public double angle { get { return _angle; } }

        /// <summary>
        /// Each corner getter computes all four corners on first access after construction or a
        /// translation.
        /// </summary>
        public IPoint2 leftTop
        {
            get
            {
                if (!_isComputed) UpdateCorners();
                return _leftTop;
            }
        }

        public IPoint2 rightTop
        {
            get
            {
                if (!_isComputed) UpdateCorners();
                return _rightTop;
            }
        }

        public IPoint2 leftBottom
        {
            get
            {
                if (!_isComputed) UpdateCorners();
                return _leftBottom;
            }
        }

        public IPoint2 rightBottom
        {
            get
            {
                if (!_isComputed) UpdateCorners();
                return _rightBottom;
            }
        }

        /// <summary>
        /// Holds the same corner objects in perimeter order; each recompute builds a new list, so a
        /// list held from before _translate keeps the old corners.
        /// </summary>
        public List<IPoint2> points
        {
            get
            {
                if (!_isComputed) UpdateCorners();
                return _points;
            }
        }

        /// <summary>
        /// Axis-aligned bounds from the min and max corner coordinates; a 4 × 2 rectangle centered
        /// at (0,0) at 90° has corners at x = ±1 and y = ±2, giving left -1, top -2, width 2,
        /// height 4.
        /// </summary>
        public IRectangle getBoundRectangle()
        {
            var xs = new List<double>();
            points.ForEach(cg => xs.Add(cg.x));
            var minX = xs.ToArray().Min();
            var maxX = xs.ToArray().Max();


            var ys = new List<double>();
            points.ForEach(ch => ys.Add(ch.y));
            var minY = ys.ToArray().Min();
            var maxY = ys.ToArray().Max();

            return GeometryFactory.buildRectangle(minX, minY, maxX - minX, maxY - minY);
        }

        /// <summary>
        /// x and y are the center, and angle is in radians; corners stay uncomputed until first
        /// read.
        /// </summary>
        public RotatedRectangle(double x, double y, double width, double height, double angle)
        {
            _center = GeometryFactory.buildPoint(x, y);
            _size = GeometryFactory.buildSize(width, height);
            _angle = angle;
        }

        //是否相交
        public override bool _intersectsWith(IShape other)
        {
            if (other is RotatedRectangle)
            {
                var o = other as RotatedRectangle;
                // The cheap rectangle test applies only when both angles are within 1e-8 of zero;
                // an angle of π still takes the polygon path.
                if (System.Math.Abs(o.angle) < 1e-8 && System.Math.Abs(angle) < 1e-8)
                {
                    // Converts center and size to left and top by subtracting half the width and
                    // height.
                    var rect1 = GeometryFactory.buildRectangle(center.x - size.width / 2, center.y - size.height / 2,
                        size.width, size.height);
                    var rect2 = GeometryFactory.buildRectangle(o.center.x - o.size.width / 2, o.center.y - o.size.height / 2,
                        o.size.width, o.size.height);
                    return rect1.intersectsWith(rect2);
                }
                // Corners are listed in perimeter order so each polygon traces the outline rather
                // than crossing its diagonals.
                var vxr1 = new PolygonShape3(new List<IPoint2> { leftTop, rightTop, rightBottom, leftBottom });
                var vxr2 = new PolygonShape3(new List<IPoint2> { o.leftTop, o.rightTop, o.rightBottom, o.leftBottom });

                return GeometryHelper2._whetherIntersect(vxr1, vxr2);
            }
            // Any other shape type counts as not intersecting.
            return false;
        }

        /// <summary>
        /// Shifts the center object in place; only the reference is readonly, so its coordinates
        /// can change. Clearing the flag forces the corners to be rebuilt from the moved center.
        /// </summary>
        public void _translate(double x, double y)
        {
            TranslatePoint(_center, x, y);
            _isComputed = false;
        }

        private void TranslatePoint(IPoint2 point, double x, double y)
        {
            point.x += x;
            point.y += y;
        }

        private void UpdateCorners()
        {
            if (!_isComputed)
            {
                // The flag is set before the corners are filled; no code between these two steps
                // reads them.
                _isComputed = true;
                Matrix2D m1 = null;
                var dx = size.width * 0.5;
                var dy = size.height * 0.5;
                // Starts from a pure translation to the center, then rotates it by angle; each
                // corner is its ±dx / ±dy offset mapped through this matrix.
                m1 = new Matrix2D(new List<double> { 1, 0, 0, 1, center.x, center.y });
                m1.rotate(angle, null);
                _leftTop = m1.transformPoint(-dx, -dy, null);
                _rightTop = m1.transformPoint(dx, -dy, null);
                _leftBottom = m1.transformPoint(-dx, dy, null);
                _rightBottom = m1.transformPoint(dx, dy, null);
                _points = new List<IPoint2> { _leftTop, _rightTop, _rightBottom, _leftBottom };
            }
        }

        public override string ShapeTypeName => "btc";

        /// <summary>
        /// Answers with this instance for the same string that ShapeTypeName returns, and defers
        /// every other name to the base class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == "btc")
            {
                return this;
            }
            return base.queryInterface(name);
        }

        /// <summary>
        /// Equal when the other shape is the same instance, or is a RotatedRectangle with an equal
        /// center and size and the same angle.
        /// </summary>
        public override bool equalsWith(IShape other)
        {
            if (other == null)
            {
                return false;
            }
            if (this == other)
            {
                return true;
            }
            if (other is RotatedRectangle)
            {
                var m = other as RotatedRectangle;
                if (m.center.equalsWith(center))
                {
                    if (m.size.equalsWith(size))
                    {
                        // Angles are compared exactly here, with no 1e-8 tolerance.
                        if (m.angle == angle)
                        {
                            return true;
                        }
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Rebuilds from the numeric center, size and angle; cached corners are not carried over
        /// and are recomputed on first access.
        /// </summary>
        public override IShape clone()
        {
            return new RotatedRectangle(center.x, center.y, size.width, size.height, angle);
        }

        /// <summary>
        /// Point containment is decided by the polygon formed from the four corners.
        /// </summary>
        public override bool _contains(double x, double y)
        {
            var vxr1 = new PolygonShape3(new List<IPoint2> { leftTop, rightTop, rightBottom, leftBottom });
            return vxr1._contains(x, y);
        }
    }
}
