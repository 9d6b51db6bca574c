/*
 * A mutable two-dimensional point that stores x and y as doubles. Its setters throw
 * ChartException2, passing the rejected value, when a value fails a type check against a looked-up
 * name; the x setter also rejects NaN. Clone copies both coordinates into a new instance, and
 * equality compares them exactly.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointValue : IPoint2, ICloneable<IPoint2>, IEqualityChecker<IPoint2>, IReadOnlyPoint
    {
        #region 字段

        private double _x;
        private double _y;
        #endregion

        #region 构造函数

        /// <summary>
        /// The fields are assigned directly rather than through x and y, so the setter checks are
        /// not run for constructor arguments.
        /// </summary>
        public PointValue(double x, double y)
        {
            _x = x;
            _y = y;
        }

        #endregion

        #region 属性

        public double x
        {
            get => _x;
            set
            {
                // The value is rejected when NumberUtil.TypeOf does not match the looked-up type
                // name or when it is NaN.
                if (NumberUtil.TypeOf(value) != ResourceStrings.LookupString("", 58254)
                    || NumberUtil.isNaN(value))
                    throw new ChartException2
                    ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17),
                     new object[]{ value });

                if (_x != value)
                    _x = value;
            }
        }

        public double y
        {
            get => _y;
            set
            {
                if (NumberUtil.TypeOf(value) != ResourceStrings.LookupString("", 60510))
                    throw new ChartException2
                    ((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17),
                     new object[]{ value });

                if (_y != value)
                    _y = value;
            }
        }

        #endregion

        #region 方法实现

        /// <summary>
        /// Reads through the properties and returns a separate instance, so changing the clone
        /// leaves this point as it was.
        /// </summary>
        public IPoint2 clone() => new PointValue(x, y);
        /// <summary>
        /// Exact double comparison: (1, 2) and (1, 2.0000001) differ, a NaN coordinate never
        /// matches, and a null argument gives false.
        /// </summary>
        public bool equalsWith(IPoint2 other)
        {
            if (other != null
                && x == other.x)
                return y == other.y;

            return false;
        }
        #endregion
    }
}
