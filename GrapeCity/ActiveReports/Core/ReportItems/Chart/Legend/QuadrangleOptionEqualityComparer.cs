/*
 * Compares two quadrangle styles, first as plain style options and then border by border (left,
 * right, top, bottom), returning false at the first mismatch. Unlike the data-point comparer,
 * borders are compared on their own with no base style. A null side is not rejected up front; the
 * utilities receive it along with null borders.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class QuadrangleOptionEqualityComparer : IEquatable<QuadrangleStyleOption>
    {

        /// <summary>
        /// <para>与指定对象比较相等性。</para>
        /// </summary>
        public bool _equalsWith(QuadrangleStyleOption a, QuadrangleStyleOption b)
        {
            if (a == b)
            {
                return true;
            }
            // Each border is read only when its owner is non-null, so a single null style produces
            // null borders instead of an exception.
            var c_1 = ((a == null) || (a.leftBorder == null)) ? null : a.leftBorder;
            var c_2 = ((b == null) || (b.leftBorder == null)) ? null : b.leftBorder;
            var c_3 = ((a == null) || (a.rightBorder == null)) ? null : a.rightBorder;
            var c_4 = ((b == null) || (b.rightBorder == null)) ? null : b.rightBorder;
            var c_5 = ((a == null) || (a.topBorder == null)) ? null : a.topBorder;
            var c_6 = ((b == null) || (b.topBorder == null)) ? null : b.topBorder;
            var c_7 = ((a == null) || (a.bottomBorder == null)) ? null : a.bottomBorder;
            var c_8 = ((b == null) || (b.bottomBorder == null)) ? null : b.bottomBorder;
            // The style-level comparison runs first, so a mismatch there ends the check before any
            // border is compared.
            if (StyleOptionUtils._isStyleOptionEquals( a, b) == false)
            {
                return false;
            }
            // Each border pair uses the plain line comparison, with nothing inherited from the
            // enclosing style.
            if (StyleOptionUtils._isStyleOptionLineEquals( c_1, c_2) == false)
            {
                return false;
            }
            if (StyleOptionUtils._isStyleOptionLineEquals( c_3, c_4) == false)
            {
                return false;
            }
            if (StyleOptionUtils._isStyleOptionLineEquals( c_5, c_6) == false)
            {
                return false;
            }
            if (StyleOptionUtils._isStyleOptionLineEquals( c_7, c_8) == false)
            {
                return false;
            }
            return true;
        }
        public QuadrangleOptionEqualityComparer()
        {
        }
        /// <summary>
        /// <para>默认。提供对当前类型两个实例进行相等比较的方法。</para>
        /// </summary>
        public static readonly QuadrangleOptionEqualityComparer _quadrangleOptionEqualityComparer = new QuadrangleOptionEqualityComparer();
    }
}
