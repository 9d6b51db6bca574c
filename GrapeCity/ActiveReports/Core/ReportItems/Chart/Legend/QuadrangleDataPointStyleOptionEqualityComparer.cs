/*
 * Compares two marker styles as quadrangle data points. Each side's quadrangle style is merged
 * into a copy of its marker to form an effective base style. The four borders are then compared
 * against those merged bases, and finally the merged bases are compared directly.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class QuadrangleDataPointStyleOptionEqualityComparer : IEquatable<IMarkerStyle>
    {

        /// <summary>
        /// <para>与指定对象比较相等性。</para>
        /// </summary>
        public bool _equalsWith(IMarkerStyle a, IMarkerStyle b)
        {
            if (a == b)
            {
                return true;
            }
            var c1 = (a == null ? null : a.quadrangleStyle);
            var c2 = (b == null ? null : b.quadrangleStyle);
            // The same quadrangle style, including both absent, counts as equal at once only when
            // the base markers are equal as well; otherwise the full comparison below decides.
            if ((c1 == c2) && StyleOptionUtils._isStyleOptionEquals( a, b))
            {
                return true;
            }
            // A side without a quadrangle style, or a null marker, keeps the marker itself as its
            // base.
            StyleOption f_3_baseStyle1 = a;
            StyleOption f_3_baseStyle2 = b;
            // The merge is applied to a copy from the style cloner, so the caller's marker is
            // never the object passed to _mergeStyleOption.
            if ((c1 != null) && (a != null))
            {
                f_3_baseStyle1 = StyleOptionCloner._styleOptionCloneMaker._cloneOf(a);
                StyleOptionUtils._mergeStyleOption( f_3_baseStyle1, c1);
            }
            if ((c2 != null) && (b != null))
            {
                f_3_baseStyle2 = StyleOptionCloner._styleOptionCloneMaker._cloneOf(b);
                StyleOptionUtils._mergeStyleOption( f_3_baseStyle2, c2);
            }
            // When a side has no quadrangle style, all of its borders are read as null, and the
            // line comparer receives them as null.
            var c1_1 = ((c1 == null) ? null : c1.leftBorder);
            var c2_1 = ((c2 == null) ? null : c2.leftBorder);
            var c1_2 = ((c1 == null) ? null : c1.rightBorder);
            var c2_2 = ((c2 == null) ? null : c2.rightBorder);
            var c1_3 = ((c1 == null) ? null : c1.topBorder);
            var c2_3 = ((c2 == null) ? null : c2.topBorder);
            var c1_4 = ((c1 == null) ? null : c1.bottomBorder);
            var c2_4 = ((c2 == null) ? null : c2.bottomBorder);
            // Each border pair is compared together with both merged bases, in the order left,
            // right, top, bottom, and the comparison returns false at the first mismatch.
            if (StyleOptionUtils._isStyleOptionLineWithBaseStyleEquals( c1_1, c2_1, f_3_baseStyle1, f_3_baseStyle2) == false)
            {
                return false;
            }
            if (StyleOptionUtils._isStyleOptionLineWithBaseStyleEquals( c1_2, c2_2, f_3_baseStyle1, f_3_baseStyle2) == false)
            {
                return false;
            }
            if (StyleOptionUtils._isStyleOptionLineWithBaseStyleEquals( c1_3, c2_3, f_3_baseStyle1, f_3_baseStyle2) == false)
            {
                return false;
            }
            if (StyleOptionUtils._isStyleOptionLineWithBaseStyleEquals( c1_4, c2_4, f_3_baseStyle1, f_3_baseStyle2) == false)
            {
                return false;
            }
            // The merged bases themselves must also match, so differences outside the four borders
            // still make the styles unequal.
            if (StyleOptionUtils._isStyleOptionEquals( f_3_baseStyle1, f_3_baseStyle2) == false)
            {
                return false;
            }
            return true;
        }
        public QuadrangleDataPointStyleOptionEqualityComparer()
        {
        }
        /// <summary>
        /// <para>默认。提供对当前类型两个实例进行相等比较的方法。</para>
        /// </summary>
        public static readonly QuadrangleDataPointStyleOptionEqualityComparer _quadrangleDataPointStyleOptionEqualityComparer = new QuadrangleDataPointStyleOptionEqualityComparer();
    }
}
