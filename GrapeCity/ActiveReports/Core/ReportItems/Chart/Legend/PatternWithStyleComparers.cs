/*
 * Supplies two shared comparers, one for single pattern items and a list comparer built on it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PatternWithStyleComparers : ObjectEqualityComparer<IPatternItem>
    {
        public static readonly PatternWithStyleComparers _patternWithStyleEqualityComparer = new PatternWithStyleComparers();
        /// <summary>
        /// Static initializers run in text order, so the element comparer above must stay declared
        /// first or this list comparer would receive null.
        /// </summary>
        public static readonly ListEqualityComparer<IPatternItem> _patternWithStyleArrayEqualityComparer = new ListEqualityComparer<IPatternItem>(_patternWithStyleEqualityComparer);
    }
}
