/*
 * Decides whether two text style options are equal, returning false at the first property that
 * differs. Colour, font size, family and weight go through the shared string comparer, opacity
 * through the nullable number comparer, and decorations through
 * TextDecorationOptionEqualityComparer. Font style, overflow, writing mode and alignment are
 * compared with plain inequality.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextStyleComparers : IEquatable<TextStyleOption>
    {
        public static readonly TextStyleComparers _textStyleOptionEqualityComparer = new TextStyleComparers();

        public bool _equalsWith(TextStyleOption a, TextStyleOption b)
        {
            // The same reference, including both null, is equal; exactly one null is unequal.
            if (Object.ReferenceEquals(a, b))
            {
                return true;
            }
            else if (a == null || b == null)
            {
                return false;
            }

            if (!StringEqualityComparer._stringEqualityComparer._equalsWith(a.color, b.color))
            {
                return false;
            }
            if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(a.opacity, b.opacity))
            {
                return false;
            }
            if (!StringEqualityComparer._stringEqualityComparer._equalsWith(a.fontSize, b.fontSize))
            {
                return false;
            }
            if (!StringEqualityComparer._stringEqualityComparer._equalsWith(a.fontFamily, b.fontFamily))
            {
                return false;
            }
            if (!StringEqualityComparer._stringEqualityComparer._equalsWith(a.fontWeight, b.fontWeight))
            {
                return false;
            }
            
            if (a.fontStyle != b.fontStyle)
            {
                return false;
            }
            // Because this check is delegated, two styles whose decorations are both null still
            // match, while a null decoration against a set one does not.
            if (!TextDecorationOptionEqualityComparer._textDecorationOptionEqualityComparer._equalsWith(a.textDecoration, b.textDecoration))
            {
                return false;
            }
            // Any property added to the style must also be checked here, or styles that differ
            // only in it will compare equal.
            if (a.overflow != b.overflow)
            {
                return false;
            }
            if (a.writingMode != b.writingMode)
            {
                return false;
            }
            if (a.alignment != b.alignment)
            {
                return false;
            }
            
            return true;
        }
    }
}
