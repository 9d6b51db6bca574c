/*
 * Builds, lays out and renders the labels of a Sankey plot's nodes. BuildLabels walks every node
 * view and asks SankeyNodeLabelBuilder for text from the node's text option. The supplied view
 * builder then makes a label for each node whose text is not null. LayoutLabels and the render
 * step iterate nqc, and rendering first runs the overlap pass from nqd().
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

using GrapeCity.ActiveReports.Core;
using System.Numerics;
using System.Collections.Generic;

internal class NodeLabelBuilder<TPlot, TTemplate, TOption> : ctl<TPlot, TTemplate, TOption, ffr>
    where TPlot : SankeyPlotView
    where TTemplate : ILabelTemplate
    where TOption : ffn, IOptionProvider<TTemplate>
{
    private ffs labelViewBuilder;
    private SankeyLabelBuilderBase labelTextBuilder;

    public NodeLabelBuilder(TPlot plotView, TOption option, ffs viewBuilder) : base(plotView, option) {
        labelViewBuilder = viewBuilder;
        labelTextBuilder = new SankeyNodeLabelBuilder();
    }

    protected override List<ffr> BuildLabels() {
        var plotView = _owner;
        
        var labels = new List<ffr>();
        // Handler for the node traversal; a node whose label text is null gets no label, so the
        // list can be shorter than the number of nodes.
        void AddLabel(SankeyNodeView node, IHitItem hitItem) {
            var text = labelTextBuilder._buildNodeLabelText(node, node._textOption);
            if (text != null)
            {
                ArrayExtensions.Append(labels, new ffr[] { labelViewBuilder._buildNodeLabelView(node, text, node._textOption) });
            }
        }
        
        plotView._traverseNodeView<IHitItem>(new Handler2<SankeyNodeView, IHitItem>(AddLabel), null);
        return labels;
    }

    /// <summary>
    /// Lays out each label in nqc in order, using the same renderer and context that rendering
    /// uses.
    /// </summary>
    protected override void LayoutLabels(IChartRenderer renderer, IRenderContext context) {
        foreach (var label in nqc)
        {
            label._layout(renderer, context);
        }
    }

    /// <summary>
    /// Draws only when context._renderLabel is false, and runs nqd()'s overlap pass on this builder
    /// before drawing any label.
    /// </summary>
    protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context) {
        if (!context._renderLabel)
        {
            nqd()._applyOverlap(this);
            foreach (var label in nqc)
            {
                label._render(renderer, context);
            }
        }
    }

    /// <summary>
    /// Returns this builder for one interface name only; any other name gives null.
    /// </summary>
    public override IInterfaceQueryable queryInterface(string name) {
        if (name == "")
        {
            return this;
        }
        return null;
    }
}
