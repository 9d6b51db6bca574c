/*
 * Pairs a style with a string content as one pattern item; both can be reassigned after
 * construction.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>Represents a pattern item made of a style and its content.</summary>
    internal class StyledContent : IPatternItem, IEqualityChecker<IPatternItem>
    {
        IStyle2 _style;
        string _content;

        public StyledContent(IStyle2 itemStyle, string itemContent) { style = itemStyle; content = itemContent; }
        public IStyle2 style { get { return _style; } set { _style = value; } }
        public string content { get { return _content; } set { _content = value; } }
        /// <summary>
        /// Accepts any IPatternItem, not only StyledContent. style is compared by the shared style
        /// comparer and content by string ==, which is ordinal and case-sensitive.
        /// </summary>
        public bool equalsWith(IPatternItem a) { if (a == null) { return false; } if ((object)this == (object)a) { return true; } if (a != null) { return StyleComparers._styleEqualityComparer._equalsWith(style, a.style) && content == a.content; } return false; }
    }
}
