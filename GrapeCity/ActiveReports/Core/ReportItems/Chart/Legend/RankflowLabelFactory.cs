/*
 * Data label definition for one rankflow text option, added by
 * RankflowPlot.BuildDataLabelDefinitions for each scope the base left uncovered; it clones its
 * option with RankflowOptionCloner and builds a label container only for views that are rankflow
 * label sources.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowLabelFactory : DataLabelViewBase<TextOption>
    {
        public RankflowLabelFactory(IRankflowPlotHost plot, TextOption option) : base(plot, option)
        {
        }

        protected override ICloner<TextOption> CreateCloner()
        {
            return new RankflowOptionCloner();
        }

        public override ILabelContainerView _buildLabelContainerView(IPlotView view)
        {
            if (view is IRankflowLabelSource)
            {
                ILabelTemplate labelOption = _getDataLabelOption();
                // An unset overlap mode is replaced with a value read from EmbeddedArrays before
                // the collector is built.
                if (labelOption.overlappingLabels == default(OverlappingLabels))
                {
                    labelOption.overlappingLabels = (OverlappingLabels)EmbeddedArrays.GetInt(1);
                }
                return new RankflowViewCollector<IRankflowLabelSource, TextOption, RankflowLabelFactory>(view as IRankflowLabelSource, this);
            }
            // Views of any other kind get no label container.
            return null;
        }
    }
}
