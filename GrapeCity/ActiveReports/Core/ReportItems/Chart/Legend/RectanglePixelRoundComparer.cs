/*
 * Compares two rectangles value by value with the nullable-double comparer from
 * NullableDoublePixelRoundEqualityComparer. A pixel size given to the constructor creates its own
 * number comparer; without one, the shared default comparer is used. The static instance is built
 * without a pixel size.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RectanglePixelRoundComparer : IEquatable<IRectangle>
    {
        #region 字段

        private readonly IEquatable<System.Nullable<double>> _numberComparer;
        #endregion

        #region 构造函数

        public RectanglePixelRoundComparer(System.Nullable<double> pixelSize = null)
        {
            if (pixelSize.HasValue)
                _numberComparer = new NullableDoublePixelRoundEqualityComparer(pixelSize);
            else
                _numberComparer = NullableDoublePixelRoundEqualityComparer._numberPixelRoundEqualityComparer;
        }

        #endregion

        #region 静态字段

        public static readonly IEquatable<IRectangle> _rectanglePixelRoundEqualityComparer = new RectanglePixelRoundComparer();
        #endregion

        #region 方法实现

        public bool _equalsWith(IRectangle a, IRectangle b)
        {
            // Two nulls are equal; exactly one null is not.
            if (a == null
                && b == null)
                return true;

            if (a == null
                || b == null)
                return false;

            // Left, top, width and height are checked in that order and checking stops at the
            // first mismatch; right and bottom follow from these, so they are not compared.
            if (_numberComparer._equalsWith(new double?(a.left), new double?(b.left))
                && _numberComparer._equalsWith(new double?(a.top), new double?(b.top))
                && _numberComparer._equalsWith(new double?(a.width), new double?(b.width)))
                return _numberComparer._equalsWith(new double?(a.height), new double?(b.height));

            return false;
        }
        #endregion
    }
}
