/*
 * Lays out a Sankey chart by grouping node views into columns by their depth in the flow graph. It
 * picks one vertical scale so every column fits the plot height, places nodes column by column and
 * then fixes each flow's start and end points on the node edges. _layout sets the order: curve
 * widths are set before nodes are placed, node placement writes first-pass flow endpoints that
 * ComputeLayerCenter reads for later columns, and LayoutFlows then rewrites those endpoints in an
 * order ranked by node position. Flow endpoints and curve widths are the state shared through the
 * flow views.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SankeyLayouter
    {
        /// <summary>
        /// The class has no fields, so this shared instance carries no state between layouts.
        /// </summary>
        public static readonly SankeyLayouter _defaultLayouter = new SankeyLayouter();
        public void _layout(IChartRenderer renderer, IRenderContext context, SankeyChartView view)
        {
            IRectangle bounds = view._rectangle();
            var layers = GetLayers(view);
            var nodeWidth = GetNodeWidth(view._getSankeyXyPlotDefinition());
            // Spreads the width left over after the node columns evenly over the gaps between
            // them, rounded down; for example a width of 500, 3 columns and a node width of 20
            // gives (500 - 60) / 2 = 220.
            double layerGap = MathHelper.floor((bounds.width - layers.Count * nodeWidth) / (layers.Count - 1));
            var nodeGap = GetNodeGap(view._getSankeyXyPlotDefinition());
            var scale = ComputeScale(layers, bounds.height, nodeGap);
            // Curve widths must be set before LayoutNodes, because ComputeLayerCenter reads each
            // incoming flow's curve width to center the next column.
            foreach (var flow in view._flowViews)
            {
                flow._setCurveWidth(flow._getShowWeight() * scale);
            }
            // With no nodes the curve widths are still set, but nothing is placed.
            if (layers.Count <= 0) return;
            LayoutNodes(renderer, context, bounds, layers, scale, nodeGap, nodeWidth, layerGap);
            LayoutFlows(renderer, context, view, scale);
        }
        private List<NodeLayer> GetLayers(SankeyChartView view)
        {
            var layers = new List<NodeLayer>();
            foreach (var node in view._nodeViews)
            {
                // Layers are created in the order their first node appears and are sorted by index
                // only once all nodes are grouped.
                var index = GetLayerIndex(node);
                NodeLayer layer = HashHelper._find<NodeLayer>(layers, candidate => candidate.Index == index);
                if (layer == null)
                {
                    layer = new NodeLayer(index);
                    ArrayExtensions.Append<NodeLayer>(layers, new[] { layer });
                }
                ArrayExtensions.Append<NodeView2>(layer.Nodes, new[] { node });
            }
            // Must run before the sort so that the column of end nodes, marked -1, sorts last
            // instead of first.
            FixLastLayerIndex(layers);
            ArrayExtensions.SortWith<NodeLayer>(layers, (x, y) => x.Index - y.Index);
            return layers;
        }
        private int GetLayerIndex(NodeView2 node)
        {
            // A node with no outgoing flows gets -1, so it goes into the last column whatever its
            // depth.
            if (node._outcomes.Count == 0) return -1;
            var result = 0;
            foreach (var flow in node._incomes)
            {
                // The depth is one more than the deepest source, and 0 for a node with no incoming
                // flows; for A→B, B→C and A→C, A is 0, B is 1 and C is 2.
                var depth = GetLayerIndex(flow._source);
                if (depth < result) continue;
                result = depth + 1;
            }
            return result;
        }
        private void FixLastLayerIndex(List<NodeLayer> layers)
        {
            var last = HashHelper._find<NodeLayer>(layers, layer => layer.Index == -1);
            if (last != null)
            {
                // With layers 0, 1 and -1, the -1 layer becomes index 2.
                last.Index = layers.Count - 1;
            }
        }
        /// <summary>
        /// Each column's scale is the height left after its node gaps divided by its total weight,
        /// and the smallest is kept so every column fits; for a height of 300, three nodes, a gap
        /// of 10 and a weight of 140 the scale is 280 / 140 = 2. Columns with zero weight are
        /// skipped, and if all have zero weight the scale is 0.
        /// </summary>
        private double ComputeScale(List<NodeLayer> layers, double height, double nodeGap)
        {
            double? scale = null;
            double weight, layerScale;
            foreach (var layer in layers)
            {
                weight = layer.TotalWeight();
                if (weight == 0) continue;
                layerScale = (height - (layer.Nodes.Count - 1) * nodeGap) / weight;
                if (!scale.HasValue || scale.Value > layerScale) scale = layerScale;
            }
            if (!scale.HasValue) return 0;
            return (double)scale.Value;
        }
        private void LayoutNodes(IChartRenderer renderer, IRenderContext context, IRectangle bounds, List<NodeLayer> layers, double scale, double nodeGap, double nodeWidth, double layerGap)
        {
            double top;
            IRectangle rect;
            double offset;
            var left = bounds.left;
            foreach (var layer in layers)
            {
                double layerHeight;
                // For the column that set the scale this equals the plot height.
                layerHeight = layer.TotalWeight() * scale + (layer.Nodes.Count - 1) * nodeGap;
                // The column is centered on the incoming flow bands and kept inside the bounds.
                top = ComputeLayerCenter(layer, layerHeight, bounds) - (layerHeight / 2);
                foreach (var node in layer.Nodes)
                {
                    rect = GeometryFactory.buildRectangle(left, top, nodeWidth, node._weight() * scale);
                    node._layout(renderer, rect, context);
                    offset = 0;
                    foreach (var income in node._incomes)
                    {
                        // Incoming flows are stacked down the left edge, each endpoint at the
                        // middle of its band; with a scale of 2 and weights 10 and 5 they land at
                        // top + 10 and top + 25.
                        income._setEnd(GeometryFactory.buildPoint(rect.left, rect.top + offset + scale * income._getShowWeight() / 2));
                        offset += scale * income._getShowWeight();
                    }
                    offset = 0;
                    foreach (var outcome in node._outcomes)
                    {
                        outcome._setStart(GeometryFactory.buildPoint(rect.right, rect.top + offset + scale * outcome._getShowWeight() / 2));
                        offset += scale * outcome._getShowWeight();
                    }
                    // Advances by the height of the rectangle the node reports after its own
                    // layout.
                    top += node._getRectangle().height + nodeGap;
                }
                left += nodeWidth + layerGap;
            }
        }
        private void LayoutFlows(IChartRenderer renderer, IRenderContext context, SankeyChartView view, double scale)
        {
            // Source and target nodes are ranked by their top edge, so SortFlows can order flows
            // by where the other end sits.
            var sources = ArrayExtensions.SortWith<NodeView2>(ArrayExtensions.slice<NodeView2>(view._getSourceNodeViews()), (x, y) => x._getRectangle().top - y._getRectangle().top);
            var targets = ArrayExtensions.SortWith<NodeView2>(ArrayExtensions.slice<NodeView2>(view._getTargetNodeViews()), (x, y) => x._getRectangle().top - y._getRectangle().top);
            foreach (var node in view._nodeViews)
            {
                IRectangle rect;
                List<FlowView> incomes, outcomes;
                rect = node._getRectangle();
                // Endpoints from LayoutNodes are recomputed now that every node is placed, with
                // incoming flows ordered by the position of their source node.
                incomes = SortFlows(node._incomes, true, sources);
                double incomeOffset;
                incomeOffset = 0;
                foreach (var income in incomes)
                {
                    income._setEnd(GeometryFactory.buildPoint(rect.left, rect.top + incomeOffset + scale * income._getShowWeight() / 2));
                    incomeOffset += scale * income._getShowWeight();
                }
                outcomes = SortFlows(node._outcomes, false, targets);
                double outcomeOffset;
                outcomeOffset = 0;
                foreach (var outcome in outcomes)
                {
                    outcome._setStart(GeometryFactory.buildPoint(rect.right, rect.top + outcomeOffset + scale * outcome._getShowWeight() / 2));
                    outcomeOffset += scale * outcome._getShowWeight();
                }
            }
            // Flows are drawn last, once both endpoints are final.
            foreach (var flow in view._flowViews)
            {
                flow._layout(renderer, context);
            }
        }
        /// <summary>
        /// Finds the middle of the vertical span covered by the incoming flow bands, using start
        /// points set when earlier columns were placed. For bands spanning 40 to 60 and 100 to 140
        /// the center is 90; with a height of 200 and a bounds top of 0, 90 - 100 is above the top,
        /// so 100 is returned.
        /// </summary>
        private double ComputeLayerCenter(NodeLayer layer, double height, IRectangle bounds)
        {
            double? minTop = null;
            double? maxBottom = null;
            foreach (var node in layer.Nodes)
            {
                foreach (var flow in node._incomes)
                {
                    var start = flow._getStart();
                    var width = flow._getCurveWidth();
                    // Flows whose start or width is not yet set are left out of the span.
                    if (start == null || width == null) continue;
                    double flowTop = start.y - width.Value / 2;
                    double flowBottom = flowTop + width.Value;
                    if (!minTop.HasValue || flowTop < minTop.Value) minTop = flowTop;
                    if (!maxBottom.HasValue || flowBottom > maxBottom.Value) maxBottom = flowBottom;
                }
            }
            if (!minTop.HasValue || !maxBottom.HasValue)
            {
                // Columns with no usable incoming flows, such as the first, are centered in the
                // bounds.
                return bounds.center.y;
            }
            double center;
            center = ((double)minTop.Value + (double)maxBottom.Value) / 2;
            if (center - height / 2 < bounds.top)
            {
                return bounds.top + height / 2;
            }
            else if (center + height / 2 > bounds.bottom)
            {
                return bounds.bottom - height / 2;
            }
            else
            {
                return center;
            }
        }
        private double GetNodeWidth(ISankeyPlotMarker definition)
        {
            return definition._nodeWidth;
        }
        private double GetNodeGap(ISankeyPlotMarker definition)
        {
            return definition._nodeGap;
        }
        /// <summary>
        /// Ranks flows by the position of their source or target node in the given order; with
        /// fewer than two flows the list is returned as given.
        /// </summary>
        private List<FlowView> SortFlows(List<FlowView> flows, bool bySource, List<NodeView2> order)
        {
            if (flows.Count < 2) return flows;
            var sorted = ArrayExtensions.slice<FlowView>(flows);
            if (bySource)
            {
                ArrayExtensions.SortWith<FlowView>(sorted, (x, y) => ArrayExtensions.indexOf<NodeView2>(order, x._source) - ArrayExtensions.indexOf<NodeView2>(order, y._source));
            }
            else
            {
                ArrayExtensions.SortWith<FlowView>(sorted, (x, y) =>
                    {
                        // Flows with no target are placed after the others.
                        if (x._target == null) return 1;
                        if (y._target == null) return -1;
                        return ArrayExtensions.indexOf<NodeView2>(order, x._target) - ArrayExtensions.indexOf<NodeView2>(order, y._target);
                    }
                );
            }
            return sorted;
        }
    }
}
