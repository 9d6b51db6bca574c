/*
 * Decides whether two positioned legend items are equal. It compares the left and top offsets, the
 * group alignments, the orientation and the padding in turn, and returns false at the first
 * mismatch. The horizontal group alignment is checked only after left has matched and a.left is
 * set. Likewise, the vertical alignment is checked only after top has matched and a.top is set.
 * The same reference, including both null, counts as equal; exactly one null does not.
 */
using System.Collections.Generic;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendsOptionEqualityComparer : IEquatable<IPositionedItem>
    {

        /// <summary>
        /// <para>与指定对象比较相等性。</para>
        /// </summary>
        public bool _equalsWith(IPositionedItem a, IPositionedItem b)
        {
            if (a == b)
            {
                return true;
            }
            if ((a == null) || (b == null))
            {
                return false;
            }
            if (NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith( a.left, b.left) == false)
            {
                return false;
            }
            // When a.left is null the horizontal alignments are skipped. For example, two items
            // without a left offset, one with groupHAlign Left and one with Center, can still
            // compare equal.
            if ((a.left == null) == false)
            {
                {
                    var c1_1 = a.groupHAlign;
                    var c2_1 = b.groupHAlign;
                    // Both nullable values must be unset, or both set to the same value. Comparing
                    // GetValueOrDefault alone would make an unset alignment equal the enum's
                    // default member.
                    if ((((c1_1.GetValueOrDefault()==c2_1.GetValueOrDefault())&&(c1_1.HasValue==c2_1.HasValue))) == false)
                    {
                        return false;
                    }
                }
            }
            if (NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith( a.top, b.top) == false)
            {
                return false;
            }
            // Same rule as for left: the vertical alignment is compared only when a.top has a
            // value.
            if ((a.top == null) == false)
            {
                {
                    var c1_2 = a.groupVAlign;
                    var c2_2 = b.groupVAlign;
                    if ((((c1_2.GetValueOrDefault()==c2_2.GetValueOrDefault())&&(c1_2.HasValue==c2_2.HasValue))) == false)
                    {
                        return false;
                    }
                }
            }
            {
                // Orientation is always compared, whether or not any offset is set.
                var c1_3 = a.groupOrientation;
                var c2_3 = b.groupOrientation;
                if ((((c1_3.GetValueOrDefault()==c2_3.GetValueOrDefault())&&(c1_3.HasValue==c2_3.HasValue))) == false)
                {
                    return false;
                }
            }
            // Padding is compared with the shared padding comparer, which accepts both null and
            // rejects one null.
            if (PaddingOptionEqualityComparer._paddingOptionEqualityComparer._equalsWith( a.groupPadding, b.groupPadding) == false)
            {
                return false;
            }
            return true;
        }
        public LegendsOptionEqualityComparer()
        {
        }
        /// <summary>
        /// <para>默认。提供对当前类型两个实例进行相等比较的方法。</para>
        /// </summary>
        public static readonly LegendsOptionEqualityComparer _legendsOptionEqualityComparer = new LegendsOptionEqualityComparer();
    }
}
