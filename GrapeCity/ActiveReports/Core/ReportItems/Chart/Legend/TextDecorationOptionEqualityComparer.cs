/*
 * Treats two text decoration options as equal when they are the same reference, or when both are
 * non-null with matching overline, lineThrough and underline values; a single null side is
 * unequal.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextDecorationOptionEqualityComparer : IEquatable<TextDecorationOptions>
    {
        public static readonly TextDecorationOptionEqualityComparer _textDecorationOptionEqualityComparer = new TextDecorationOptionEqualityComparer();

        public bool _equalsWith(TextDecorationOptions a, TextDecorationOptions b)
        {
            if (Object.ReferenceEquals(a, b))
            {
                return true;
            }
            else if (a == null || b == null)
            {
                return false;
            }

            // The flags are checked in a fixed order, and the method returns false at the first
            // one that differs.
            if (a.overline != b.overline)
            {
                return false;
            }
            if (a.lineThrough != b.lineThrough)
            {
                return false;
            }
            if (a.underline != b.underline)
            {
                return false;
            }

            return true;
        }
    }
}
