/*
 * Describes a pattern fill as a background color plus a list of pattern items, with its color type
 * fixed at construction to a constant code. Equality holds only between PatternFill instances: the
 * background is compared by the shared color comparer and the items by the pattern-item list
 * comparer.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>Represents the pattern color class in the shape.</summary>
    internal class PatternFill : IPatternColor, IColor, IEqualityChecker<IColor>
    {
        private ColorType _type;
        private IColor _backgroundColor;
        private List<IPatternItem> _pattern;

        public PatternFill(IColor background, List<IPatternItem> items)
        {
            type = (ColorType)EmbeddedArrays.GetInt(14);
            // Neither argument is checked, so a null background or item list is stored as given.
            backgroundColor = background;
            pattern = items;
        }
        public ColorType type { get { return _type; } private set { _type = value; } }
        public IColor backgroundColor { get { return _backgroundColor; } private set { _backgroundColor = value; } }
        public List<IPatternItem> pattern { get { return _pattern; } private set { _pattern = value; } }
        public bool equalsWith(IColor a) { if (a == null) { return false; } if ((object)this == (object)a) { return true; } if (a is PatternFill) { return ColorComparer._colorEqualityComparer._equalsWith(backgroundColor, ((PatternFill)a).backgroundColor) && PatternWithStyleComparers._patternWithStyleArrayEqualityComparer._equalsWith(pattern, ((PatternFill)a).pattern); } return false; }
    }
}
