/*
 * Compares two marker styles as line data points. After a reference check, it passes the line
 * style of each side (null when that side is null) to a utility, together with the two markers
 * themselves, which act as the base styles.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LineDataPointStyleOptionEqualityComparer : IEquatable<IMarkerStyle>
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
            // These null-safe reads let either marker, or both, be null without throwing; the
            // utility then receives null lines and null bases.
            var c1 = (a == null ? null : a.lineStyle);
            var c2 = (b == null ? null : b.lineStyle);
            return StyleOptionUtils._isStyleOptionLineWithBaseStyleEquals(c1, c2, a, b);
        }
        public LineDataPointStyleOptionEqualityComparer()
        {
        }
        /// <summary>
        /// <para>默认。提供对当前类型两个实例进行相等比较的方法。</para>
        /// </summary>
        public static readonly LineDataPointStyleOptionEqualityComparer _lineDataPointStyleOptionEqualityComparer = new LineDataPointStyleOptionEqualityComparer();
    }
}
