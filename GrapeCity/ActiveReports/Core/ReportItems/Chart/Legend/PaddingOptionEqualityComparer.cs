/*
 * Compares two padding options side by side with the shared default comparer. It checks left, top,
 * right and bottom in that order and stops at the first difference. The same reference, including
 * both null, counts as equal, and a single null side does not.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PaddingOptionEqualityComparer : IEquatable<PaddingOption>
    {

        /// <summary>
        /// <para>与指定对象比较相等性。</para>
        /// </summary>
        public bool _equalsWith(PaddingOption a, PaddingOption b)
        {
            if (a == b)
            {
                return true;
            }
            if ((a == null) || (b == null))
            {
                return false;
            }
            // Each side value is compared with the default comparer, so the result follows that
            // comparer's rule for the side's type.
            if (DefaultEqualityComparer._defaultEqualityComparer._equalsWith(  a.left, b.left) == false)
            {
                return false;
            }
            if (DefaultEqualityComparer._defaultEqualityComparer._equalsWith(  a.top, b.top) == false)
            {
                return false;
            }
            if (DefaultEqualityComparer._defaultEqualityComparer._equalsWith(  a.right, b.right) == false)
            {
                return false;
            }
            if (DefaultEqualityComparer._defaultEqualityComparer._equalsWith(  a.bottom, b.bottom) == false)
            {
                return false;
            }
            return true;
        }
        public PaddingOptionEqualityComparer()
        {
        }
        /// <summary>
        /// <para>默认。提供对当前类型两个实例进行相等比较的方法。</para>
        /// </summary>
        public static readonly PaddingOptionEqualityComparer _paddingOptionEqualityComparer = new PaddingOptionEqualityComparer();
    }
}
