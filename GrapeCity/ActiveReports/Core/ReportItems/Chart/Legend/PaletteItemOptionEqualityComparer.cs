/*
 * Compares palette entries by type, then data value, then color, and returns false at the first
 * difference. The same reference, including both null, counts as equal; a single null does not. A
 * list comparer built on the element comparer is also shared, so whole palettes can be compared.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PaletteItemOptionEqualityComparer : IEquatable<PaletteColor>
    {

        /// <summary>
        /// <para>与指定对象比较相等性。</para>
        /// </summary>
        public bool _equalsWith(PaletteColor a, PaletteColor b)
        {
            if (a == b)
            {
                return true;
            }
            if ((a == null) || (b == null))
            {
                return false;
            }
            // Type is compared with the != operator, before the delegated data and color
            // comparisons.
            if (a.type != b.type)
            {
                return false;
            }
            // Data values go through the shared data-value comparer, and colors through the
            // color-option comparer.
            if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith( a.data, b.data) == false)
            {
                return false;
            }
            if (ColorOptionComparer._colorOptionEqualityComparer._equalsWith( a.color, b.color) == false)
            {
                return false;
            }
            return true;
        }
        public PaletteItemOptionEqualityComparer()
        {
        }
        /// <summary>
        /// <para>默认。提供对当前类型两个实例进行相等比较的方法。</para>
        /// </summary>
        public static readonly PaletteItemOptionEqualityComparer _paletteItemOptionEqualityComparer = new PaletteItemOptionEqualityComparer();

        /// <summary>
        /// <para>默认。提供对当前类型的一维数组实例进行相等比较的方法。</para>
        /// </summary>
        public static readonly ListEqualityComparer<PaletteColor> _paletteItemOptionArrayEqualityComparer = new ListEqualityComparer<PaletteColor>(_paletteItemOptionEqualityComparer);
    }
}
