/*
 * Carries the outcome of measuring a rankflow plot: the overall size plus the largest size seen
 * for each kind of part. These are nodes, head ranks, left and right ranks, the plot title,
 * category titles and flow titles.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Instances are built by `RankflowPlotView._measure` and read by the layout policy through
    /// `IRankflowMeasure`.
    /// </summary>
    internal class RankflowLayout : MeasureResult, IRankflowMeasure, IMeasureResult
    {
        private ISize nodeSize;
        private ISize headRankSize;
        private ISize leftRankSize;
        private ISize rightRankSize;
        private ISize categoryTitleSize;
        private ISize flowTitleSize;
        private ISize titleSizeValue;

        /// <summary>
        /// The argument order puts `titleSize` before the category and flow title maxima. When
        /// built by `RankflowPlotView._measure`, a size is null when no view of that kind exists.
        /// The node size is also null when the measured maximum is negative.
        /// </summary>
        public RankflowLayout(ISize size, ISize maxNodeSize, ISize maxHeadRankSize, ISize maxLeftRankSize, ISize maxRightRankSize, ISize titleSize, ISize maxCategoryTitleSize, ISize maxFlowTitleSize) : base(size) { _maxNodeSize = maxNodeSize; _maxHeadRankSize = maxHeadRankSize; _maxLeftRankSize = maxLeftRankSize; _maxRightRankSize = maxRightRankSize; _titleSize = titleSize; _maxCategoryTitleSize = maxCategoryTitleSize; _maxFlowTitleSize = maxFlowTitleSize; }
        /// <summary>
        /// Each property is set only by the constructor; the private setters are not called
        /// anywhere else here.
        /// </summary>
        public ISize _maxNodeSize { get => nodeSize; private set => nodeSize = value; }
        public ISize _maxHeadRankSize { get => headRankSize; private set => headRankSize = value; }
        public ISize _maxLeftRankSize { get => leftRankSize; private set => leftRankSize = value; }
        public ISize _maxRightRankSize { get => rightRankSize; private set => rightRankSize = value; }
        public ISize _maxCategoryTitleSize { get => categoryTitleSize; private set => categoryTitleSize = value; }
        public ISize _maxFlowTitleSize { get => flowTitleSize; private set => flowTitleSize = value; }
        public ISize _titleSize { get => titleSizeValue; private set => titleSizeValue = value; }
    }
}
