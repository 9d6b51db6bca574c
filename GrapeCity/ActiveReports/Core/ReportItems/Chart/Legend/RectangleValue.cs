/*
 * A mutable rectangle stored as left, top, width and height; right, bottom, location, centre and
 * size are computed from these on each read. Every write, including those made by the constructor,
 * inflate and offset, goes through setters that throw ChartException2 for a value that fails
 * HashHelper's number check or is NaN. Hit tests, cloning and exact equality all work from the
 * four stored values, and the class also holds a shared ZeroRectangle.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RectangleValue : IRectangle, ICloneable<IRectangle>, IEqualityChecker<IRectangle>, IReadOnlyRectangle
    {
        #region 字段

        private double _left;
        private double _top;
        private double _width;
        private double _height;
        #endregion

        #region 构造函数

        public RectangleValue(double left, double top, double width, double height)
        {
            // Assigning through the properties applies the setter checks, so invalid arguments
            // throw during construction.
            this.left = left;
            this.top = top;
            this.width = width;
            this.height = height;
        }

        #endregion

        #region 属性

        public double left
        {
            get => _left;
            set
            {
                // The rejected value is passed to the exception; the same check guards top, width
                // and height.
                if (!HashHelper._anyObjectIsNumber(value)
                    || NumberUtil.isNaN(value))
                    throw new ChartException2
                    ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17),
                     new object[]{ value });

                if (_left != value)
                    _left = value;
            }
        }

        public double top
        {
            get => _top;
            set
            {
                if (!HashHelper._anyObjectIsNumber(value)
                    || NumberUtil.isNaN(value))
                    throw new ChartException2
                    ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17),
                     new object[]{ value });

                if (_top != value)
                    _top = value;
            }
        }

        public double width
        {
            get => _width;
            set
            {
                if (!HashHelper._anyObjectIsNumber(value)
                    || NumberUtil.isNaN(value))
                    throw new ChartException2
                    ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17),
                     new object[]{ value });

                if (_width != value)
                    _width = value;
            }
        }

        public double height
        {
            get => _height;
            set
            {
                if (!HashHelper._anyObjectIsNumber(value)
                    || NumberUtil.isNaN(value))
                    throw new ChartException2
                    ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17),
                     new object[]{ value });

                if (_height != value)
                    _height = value;
            }
        }

        /// <summary>
        /// Derived on each read: left 10 and width 5 give right 15. A negative width is accepted
        /// and puts right left of left.
        /// </summary>
        public double right => left + width;
        public double bottom => top + height;
        public IPoint2 location => GeometryFactory.buildPoint(left, top);

        /// <summary>
        /// Centre is the midpoint: left 10 and width 20 give x 20.
        /// </summary>
        public IPoint2 center => GeometryFactory.buildPoint
        (left + width / 2,
         top + height / 2);

        public ISize size => GeometryFactory.buildSize(width, height);
        #endregion

        #region 方法实现

        /// <summary>
        /// Delegates to GeometryHelper3 with the stored values, so its edge handling decides
        /// whether border points count.
        /// </summary>
        public bool contains(IPoint2 point) => GeometryHelper3
        ._pointInRectangle(left, top, width, height, point.x, point.y);

        /// <summary>
        /// Strict comparisons mean rectangles that only share an edge do not intersect: spans 0–10
        /// and 10–20 fail because right 10 is not greater than 10.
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

        /// <summary>
        /// Each side moves out by its delta, so the centre stays fixed: left 10, width 20 and delta
        /// 5 give left 5 and width 30. A negative delta shrinks the rectangle, and every step
        /// passes through the setter checks.
        /// </summary>
        public void inflate(double widthDelta, double heightDelta)
        {
            left -= widthDelta;
            width += 2 * widthDelta;
            top -= heightDelta;
            height += 2 * heightDelta;
        }

        /// <summary>
        /// Moves the rectangle without changing its size.
        /// </summary>
        public void offset(double xDelta, double yDelta)
        {
            left += xDelta;
            top += yDelta;
        }

        public IRectangle clone() => new RectangleValue(left, top, width, height);

        /// <summary>
        /// The other rectangle's type is not checked, so a RectangleValue of 0,0,0,0 equals a
        /// ZeroRectangle.
        /// </summary>
        public bool equalsWith(IRectangle other)
        {
            if (other == null)
                return false;

            if (left == other.left
                && width == other.width
                && top == other.top)
                return height == other.height;

            return false;
        }
        #endregion

        #region 静态字段

        /// <summary>
        /// A shared zero rectangle whose setters throw, so it cannot be changed through this field.
        /// </summary>
        public static readonly IRectangle ReadOnlyRect = new ZeroRectangle();
        #endregion
    }
}
