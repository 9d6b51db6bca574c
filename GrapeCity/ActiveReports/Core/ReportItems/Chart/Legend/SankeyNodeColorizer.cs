/*
 * Picks a color for a Sankey node. The plot definition's node value color provider is asked first,
 * using the node's value. Only when it returns null is a color drawn from an iterator: the plot's
 * own node color iterator if it has one, otherwise the plot area's color iterator.
 */
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SankeyNodeColorizer : SankeyColorBuilderBase
    {
        public IColor _buildNodeColor(SankeyNodeView node)
        {
            SankeyPlotView plotView = node._getSankeyPlotView();
            IColor color = plotView._getSankeyPlotDefinition()._nodeValueColorProvider._colorWithValue(node._value);
            if (color == null)
            {
                color = GetNodeColorIterator(plotView).Next(EmbeddedArrays.GetInt(1) != 0);
            }
            return color;
        }

        private IColorIterator GetNodeColorIterator(SankeyPlotView plotView)
        {
            IColorIterator iterator = plotView._getSankeyPlotDefinition()._getNodeColorIterator();
            if (iterator == null)
            {
                iterator = plotView._getLayoutView()._getPlotAreaView()._colorIterator;
            }
            return iterator;
        }
    }
}
