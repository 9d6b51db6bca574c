/*
 * Shared rankflow constants: the text scope names that text options' scope is matched against,
 * minimum rank view width and node size, a default separation space, and hex fill colors for rank
 * and label views.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowConstants
    {
        public const string _TitleTextScope = "OverallColumn";
        public const string _FlowTitleTextScope = "OverallItem";
        public const string _FlowHeadRankTextScope = "OverallRank";
        public const string _FlowLeftRankTextScope = "LeftRank";
        public const string _FlowRightRankTextScope = "RightRank";
        public const string _CategoryTitleTextScope = "FlowColumn";
        public const double _MinFlowRankViewWidth = 12;
        public const double _MinRankflowNodeSize = 12;
        public const double _DefaultSeparationSpace = 20;
        public const string _FlowHeadRankViewFill = "#575856";
        public const string _FlowRankViewFill = "#929497";
        public const string _FlowLabelViewTextFill = "#ffffff";
    }
}
