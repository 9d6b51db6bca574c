/*
 * A rectangle fixed at the origin with zero size. Its fields are set only in the constructor, and
 * every setter throws ChartErrorException, so the values cannot change afterwards. The read-only
 * members compute the same derived geometry as RectangleValue from those zeros, and clone returns
 * another zero instance.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ZeroRectangle : IRectangle, ICloneable<IRectangle>, IEqualityChecker<IRectangle>, IReadOnlyRectangle
    {
        #region 字段

        private double _left;
        private double _top;
        private double _width;
        private double _height;
        #endregion

        #region 构造函数

        public ZeroRectangle()
        {
            _left = 0;
            _top = 0;
            _width = 0;
            _height = 0;
        }

        #endregion

        #region 属性

        public double left
        {
            get => _left;
            set
            {
                // Throws for any value, even one equal to the current zero, passing a looked-up
                // resource string as the argument; the other setters do the same.
                throw new ChartErrorException
                ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(135),
                 new object[]{ ResourceStrings.LookupString("", 61256) });
            }
        }

        public double top
        {
            get => _top;
            set
            {
                throw new ChartErrorException
                ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(135),
                 new object[]{ ResourceStrings.LookupString("", 62786) });
            }
        }

        public double width
        {
            get => _width;
            set
            {
                throw new ChartErrorException
                ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(135),
                 new object[]{ ResourceStrings.LookupString("", 63364) });
            }
        }

        public double height
        {
            get => _height;
            set
            {
                throw new ChartErrorException
                ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(135),
                 new object[]{ ResourceStrings.LookupString("", 59830) });
            }
        }

        /// <summary>
        /// Always 0, because both position and size are zero.
        /// </summary>
        public double right => left + width;
        public double bottom => top + height;
        public IPoint2 location => GeometryFactory.buildPoint(left, top);

        public IPoint2 center => GeometryFactory.buildPoint
        (left + width / 2,
         top + height / 2);

        public ISize size => GeometryFactory.buildSize(width, height);
        #endregion

        #region 方法实现

        public bool contains(IPoint2 point) => GeometryHelper3
        ._pointInRectangle(left, top, width, height, point.x, point.y);

        /// <summary>
        /// With zero size, this is true only when the other rectangle strictly surrounds the
        /// origin. For example, -1,-1 with size 2,2 gives true, but 0,0 with size 5,5 fails because
        /// right 0 is not greater than 0.
        /// </summary>
        public bool intersectsWith(IRectangle other)
        {
            if (left < other.right
                && right > other.left
                && top < other.bottom
                && bottom > other.top)
                return true;

            return false;
        }

        public void inflate(double widthDelta, double heightDelta)
        {
            // The first assignment calls the throwing left setter, so the call fails before any
            // value changes; offset fails the same way.
            left -= widthDelta;
            width += 2 * widthDelta;
            top -= heightDelta;
            height += 2 * heightDelta;
        }

        public void offset(double xDelta, double yDelta)
        {
            left += xDelta;
            top += yDelta;
        }

        /// <summary>
        /// Returns a new instance, which matches this one because every instance holds only zeros.
        /// </summary>
        public IRectangle clone() => new ZeroRectangle();

        public bool equalsWith(IRectangle other)
        {
            if (other == null)
                return false;

            // True for any rectangle whose four stored values are exactly zero, of any type; -0
            // also equals 0.
            if (left == other.left
                && width == other.width
                && top == other.top)
                return height == other.height;

            return false;
        }
        #endregion
    }
}
