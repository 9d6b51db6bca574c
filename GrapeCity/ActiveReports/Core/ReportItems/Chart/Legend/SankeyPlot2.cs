/*
 * Builds the node and flow views of a Sankey plot from the flow records in its options and exposes
 * them for traversal and layout. The constructor first checks the flows with a CycleChecker built
 * over a deduplicated list of node values. It then creates one view per distinct node value and
 * one flow view per flow that has a source, wiring each flow into its nodes' outcome and income
 * lists. Nodes that start a flow and nodes that end one are also kept in two separate lists for
 * callers.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Rendering;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SankeyPlot2<T0, T1> : SankeyViewsBase<T0, T1, NodeView2, FlowView>, SankeyPlotView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, SankeyChartView where T0 : ICoordinateSystemHostView where T1 : ISankeyPlotMarker
    {
        /// <summary>
        /// Distinct nodes with at least one outgoing flow, in first-seen order; a node can also
        /// appear in targetNodeViews.
        /// </summary>
        private readonly List<NodeView2> sourceNodeViews;

        /// <summary>
        /// Distinct nodes that end a two-ended flow; nodes whose only flows have no target never
        /// land here.
        /// </summary>
        private readonly List<NodeView2> targetNodeViews;

        public SankeyPlot2(T0 host, T1 marker, ISankeyOptions options) : base(host, marker, options)
        {
            sourceNodeViews = new List<NodeView2>();
            targetNodeViews = new List<NodeView2>();
            // Both lists must exist before CreateViews fills them, and validation runs first, so a
            // throw from it leaves no plot and no views.
            ValidateFlows(options._getSankeyFlowsData());
            CreateViews(options);
        }

        public ISankeyPlotMarker _getSankeyXyPlotDefinition()
        {
            // Direct cast, so a definition of another type throws InvalidCastException instead of
            // returning null.
            return (ISankeyPlotMarker)_definition;
        }

        /// <summary>
        /// Returns the field itself, so callers that change the list change this plot's state.
        /// </summary>
        public List<NodeView2> _getSourceNodeViews()
        {
            return sourceNodeViews;
        }

        public List<NodeView2> _getTargetNodeViews()
        {
            return targetNodeViews;
        }

        public override SankeyPlotDefinition _getSankeyPlotDefinition()
        {
            return (SankeyPlotDefinition)_definition;
        }

        public override void _traverseNodeView<TContext>(Handler2<SankeyNodeView, TContext> handler, TContext context)
        {
            TraverseHelpers._traverseArrayWithTraverseContext<SankeyNodeView, NodeView2, TContext>(handler, _nodeViews, context, EmbeddedArrays.GetInt(0) != 0);
        }

        public override void _traverseFlowView<TContext>(Handler2<SankeyFlowView, TContext> handler, TContext context)
        {
            TraverseHelpers._traverseArrayWithTraverseContext<SankeyFlowView, FlowView, TContext>(handler, _flowViews, context, EmbeddedArrays.GetInt(0) != 0);
        }

        protected override void LayoutCore(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            base.LayoutCore(renderer, bounds, context);
            fif._defaultLayouter._layout(renderer, context, this);
        }

        /// <summary>
        /// Throws ChartException2 with an error code from the embedded table, depending on the
        /// checker's HasCycle result.
        /// </summary>
        private void ValidateFlows(List<SankeyFlowData> flows)
        {
            if (!BuildCycleChecker(flows).HasCycle()) {
                throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(139));
            }
        }

        /// <summary>
        /// Each distinct node value becomes a vertex numbered by its position from
        /// CollectNodeValues, and each flow adds one edge from its source's index to its target's
        /// index. For flows A→B, B→C and A→C, the vertices are [A, B, C] and the edges are (0,1),
        /// (1,2) and (0,2).
        /// </summary>
        private CycleChecker BuildCycleChecker(List<SankeyFlowData> flows)
        {
            List<ChartValue> nodeValues = CollectNodeValues(flows);
            CycleChecker checker = new CycleChecker(nodeValues.Count);
            foreach (SankeyFlowData flow in flows) {
                SankeyFlowMatcher matcher = new SankeyFlowMatcher();
                matcher.Flow = flow;
                int sourceIndex = HashHelper._findIndex<ChartValue>(nodeValues, new Matcher<ChartValue>(matcher.MatchesSource));
                int targetIndex = HashHelper._findIndex<ChartValue>(nodeValues, new Matcher<ChartValue>(matcher.MatchesTarget));
                checker.AddEdge(sourceIndex, targetIndex);
            }
            return checker;
        }

        /// <summary>
        /// Lists every distinct source and target value in first-seen order, comparing with the
        /// data-value type equality comparer rather than by reference; each check is a linear scan.
        /// </summary>
        private List<ChartValue> CollectNodeValues(List<SankeyFlowData> flows)
        {
            List<ChartValue> nodeValues = new List<ChartValue>();
            foreach (SankeyFlowData flow in flows) {
                FlowEndpointPair pair = new FlowEndpointPair();
                pair.Source = flow._source;
                pair.Target = flow._target;
                if (HashHelper._findIndex<ChartValue>(nodeValues, new Matcher<ChartValue>(pair.MatchesSourceNode)) < EmbeddedArrays.GetInt(0)) {
                    nodeValues.Add(pair.Source);
                }
                if (HashHelper._findIndex<ChartValue>(nodeValues, new Matcher<ChartValue>(pair.MatchesTargetNode)) < EmbeddedArrays.GetInt(0)) {
                    nodeValues.Add(pair.Target);
                }
            }
            return nodeValues;
        }

        /// <summary>
        /// A flow with a null target or a NaN target becomes a CurvedFlowShape attached only to its
        /// source's outcomes; any other flow becomes a SankeyFlowBase linked to both nodes. For
        /// flows A→B and A→NaN, _nodeViews is [A, B], A has two outcomes, sourceNodeViews is [A]
        /// and targetNodeViews is [B].
        /// </summary>
        private void CreateViews(ISankeyOptions options)
        {
            foreach (SankeyFlowData flow in options._getSankeyFlowsData()) {
                if (flow._source == null) {
                    continue;
                }
                if (flow._target == null || DataValueConverter._isNaN(flow._target)) {
                    NodeView2 node = GetOrCreateNodeView(_nodeViews, flow._source);
                    CurvedFlowShape shape = new CurvedFlowShape(this, flow, node);
                    node._outcomes.Add(shape);
                    _flowViews.Add(shape);
                    AddUnique(node, sourceNodeViews);
                } else {
                    NodeView2 sourceNode = GetOrCreateNodeView(_nodeViews, flow._source);
                    NodeView2 targetNode = GetOrCreateNodeView(_nodeViews, flow._target);
                    SankeyFlowBase flowView = new SankeyFlowBase(this, flow, sourceNode, targetNode);
                    sourceNode._outcomes.Add(flowView);
                    targetNode._incomes.Add(flowView);
                    _flowViews.Add(flowView);
                    AddUnique(sourceNode, sourceNodeViews);
                    AddUnique(targetNode, targetNodeViews);
                }
            }
            // Flows are appended before nodes, so a walk of _visualViews in order meets every flow
            // before any node.
            _visualViews.AddRange(_flowViews);
            _visualViews.AddRange(_nodeViews);
        }

        /// <summary>
        /// Equal values from different flows share one node; a value with no match gets a new
        /// SankeyNode2, which is appended to the given list and returned.
        /// </summary>
        private NodeView2 GetOrCreateNodeView(List<NodeView2> nodes, ChartValue value)
        {
            foreach (NodeView2 node in nodes) {
                if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(node._value, value)) {
                    return node;
                }
            }
            SankeyNode2 created = new SankeyNode2(this, value, viewHost);
            nodes.Add(created);
            return created;
        }

        /// <summary>
        /// Membership uses List.IndexOf; because GetOrCreateNodeView returns one instance per
        /// value, repeated flows do not duplicate a node.
        /// </summary>
        private void AddUnique(NodeView2 node, List<NodeView2> nodes)
        {
            if (nodes.IndexOf(node) < EmbeddedArrays.GetInt(0)) {
                nodes.Add(node);
            }
        }

        /// <summary>
        /// Holds one flow so its two endpoints can be passed to HashHelper._findIndex as Matcher
        /// delegates.
        /// </summary>
        private sealed class SankeyFlowMatcher
        {
            public SankeyFlowData Flow;

            public SankeyFlowMatcher()
            {
            }

            internal bool MatchesSource(ChartValue value)
            {
                return DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(value, Flow._source);
            }

            internal bool MatchesTarget(ChartValue value)
            {
                return DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(value, Flow._target);
            }
        }

        /// <summary>
        /// Same role as SankeyFlowMatcher, but holds the two endpoint values directly while the
        /// node list is still being built.
        /// </summary>
        private sealed class FlowEndpointPair
        {
            public ChartValue Source;

            public ChartValue Target;

            public FlowEndpointPair()
            {
            }

            internal bool MatchesSourceNode(ChartValue value)
            {
                return DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(value, Source);
            }

            internal bool MatchesTargetNode(ChartValue value)
            {
                return DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(value, Target);
            }
        }
    }
}
