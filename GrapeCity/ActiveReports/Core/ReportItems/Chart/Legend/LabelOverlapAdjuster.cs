/*
 * Handles label overlap for a label container by first gathering, once per call, the views a label
 * may collide with into a context object. These are the plot view, plot area, header, footer and a
 * root layout target. Every label in the container is then passed to the context's
 * ApplyLabelOverlap. A separate check reports whether a label's rotated bounds cross any visible
 * axis label.
 */
using System.Runtime.CompilerServices;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend

{
    internal partial class LabelOverlapAdjuster : OverlapResolverBase
    {
        public override void _applyOverlap(ILabelTraversal container)
        {
            LabelOverlapContext context = new LabelOverlapContext();
            context.Owner = this;
            // Only label container views are accepted; any other traversal source raises
            // Unexpected_Label_Container_Type before the context is filled.
            if (!(container is ILabelContainerView))
            {
                throw new ChartErrorException(ErrorCode.Unexpected_Label_Container_Type, new object[] { });
            }
            var labelContainer = container as ILabelContainerView;

            context.PlotView = labelContainer._getPlotView();
            context.PlotAreaView = context.PlotView._getLayoutView()._getPlotAreaView();
            ICoordinateSystemHostView layoutView = context.PlotView._getLayoutView();

            var layoutViewParent = layoutView._getOwnerView();
            // The target is the layout's owner when that owner is a plot layout view, and the plot
            // area view otherwise.
            if (layoutViewParent is IPlotLayoutView)
            {
                context.Target = (ILayoutRootView)layoutViewParent;
            }
            else
            {
                context.Target = context.PlotAreaView;
            }

            context.HeaderView = context.PlotAreaView._getDvView()._getHeaderView();
            context.FooterView = context.PlotAreaView._getDvView()._getFooterView();

            container._traverseLabelView<IHitItem>(new Handler2<ITextLabelView, IHitItem>(context.ApplyLabelOverlap), null);
        }

        /// <summary>
        /// Returns false when the label has no rotated rectangle or the view cannot traverse axes.
        /// Otherwise it walks each visible axis whose position is not None and compares the label's
        /// bounds with every visible axis label other than the label itself. Any intersection sets
        /// the shared state's cancel flag, which becomes the result.
        /// </summary>
        private bool IntersectsAxisLabels(ICoordinateSystemView view, IRotatableLabelView label)
        {
            IRotatedRectShape bounds = label._getRotatedRectangle();
            if (bounds == null)
            {
                return false;
            }
            TraverseState cw = new TraverseState();
            if (view is IAxisViewTraverser)
            {
                var axisTraverser = view as IAxisViewTraverser;
                axisTraverser._traverseAxisView<IHitItem>(new Handler2<IAxisView, IHitItem>((axisView, cb) =>
                {
                    if (!axisView._isVisible() || axisView._position() == XAxisPosition.XAxisPosition_None)
                    {
                        return;
                    }
                    ((ILabelTraversal)axisView)._traverseLabelView<IHitItem>(new Handler2<ITextLabelView, IHitItem>((labelViewInTravers, cb2) =>
                    {
                        if (!labelViewInTravers._isVisible() || labelViewInTravers == label)
                        {
                            return;
                        }
                        if (labelViewInTravers is IAxisLabelView)
                        {
                            var axisLabel = labelViewInTravers as IAxisLabelView;
                            if (GeometryHelper2._whetherIntersect(bounds, axisLabel._getRotatedRectangle()))
                            {
                                cw._cancel = true;
                            }
                        }
                    }), cw);
                }), cw);
            }
            return cw._cancel;
        }

        private sealed partial class LabelOverlapContext
        {
            /// <summary>
            /// Per-call state for the overlap pass, filled in _applyOverlap before traversal
            /// starts.
            /// </summary>
            public LabelOverlapAdjuster Owner;
            public ILayoutRootView Target;
            public IPlotView PlotView;
            public IChartPlot PlotAreaView;
            public HeaderView HeaderView;
            public FooterView FooterView;
        }
    }
}
