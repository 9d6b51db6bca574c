/*
 * Builds and lays out a sankey plot on a radial coordinate system. SankeyPlotView4 turns the
 * data's flows into node and flow views once, at construction, and links each flow to its source
 * and target nodes. On layout it runs the base layout and then hands itself to
 * SankeyRadialLayouter. The layouter places nodes one after another around the circle, gives each
 * an angular width in proportion to its weight, and then lets each flow lay itself out.
 * SankeyPlotDefinition2 reads node gap and width from the plot config and creates the data and
 * view objects. SankeyPlugin2 builds that definition only for a matching plot type and axis mode.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Node views are kept in the inherited _nodeViews and flow views in _flowViews, and
    /// SankeyRadialLayouter reads both through the SankeyPlotView3 interface.
    /// </summary>
    internal class SankeyPlotView4<T0, T1> : SankeyViewsBase<T0, T1, FlowNodeView, SankeyFlowView2>, SankeyPlotView, SankeyPlotView3
        where T0 : ICoordinateSystemHostView
        where T1 : ISankeyPlot
    {
        public SankeyPlotView4(T0 coordinateSystemView, T1 definition, ISankeyOptions data) : base(coordinateSystemView, definition, data)
        {
            // Views are built here and nowhere else in this class, so _nodeViews and _flowViews
            // are already filled by the time LayoutCore hands the view to the layouter.
            BuildViews(_data);
        }

        protected override void LayoutCore(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            base.LayoutCore(renderer, bounds, context);
            // The base layout runs first, then the radial layouter places nodes and flows; the
            // layouter skips both when the coordinate system reports no center.
            SankeyRadialLayouter._defaultLayouter._layout(renderer, bounds, context, this);
        }

        protected override void RenderCore(IChartRenderer renderer, IRenderContext context)
        {
            base.RenderCore(renderer, context);
        }

        /// <summary>
        /// Walks the flows in data order. Nodes are found or created in the inherited _nodeViews by
        /// value, so two flows that name the same value share one node view, which records the flow
        /// in its _incomes or _outcomes. The local lists collect this pass's flows and its distinct
        /// nodes, and both are added to _visualViews at the end.
        /// </summary>
        private void BuildViews(ISankeyOptions data)
        {
            List<SankeyFlowView2> flowViews = new List<SankeyFlowView2>();
            List<FlowNodeView> nodeViews = new List<FlowNodeView>();
            foreach (SankeyFlowData flow in data._getSankeyFlowsData())
            {
                // A flow with no source is dropped entirely: no node view is made for its target
                // and it joins no list.
                if (flow._source == null)
                {
                    continue;
                }
                FlowNodeView source = GetOrCreateNodeView(_nodeViews, flow._source);
                FlowNodeView target = GetOrCreateNodeView(_nodeViews, flow._target);
                RadialSankeyFlowView flowView = new RadialSankeyFlowView(this, flow, source, target);
                ArrayExtensions.Append(_flowViews, new SankeyFlowView2[] { flowView });
                ArrayExtensions.Append(flowViews, new SankeyFlowView2[] { flowView });
                ArrayExtensions.Append(target._incomes, new SankeyFlowView2[] { flowView });
                ArrayExtensions.Append(source._outcomes, new SankeyFlowView2[] { flowView });
                // indexOf keeps each node only once in the local list, in order of first
                // appearance; for example, flows A→B and B→C add A, B, C.
                if (ArrayExtensions.indexOf<FlowNodeView>(nodeViews, source) < 0)
                {
                    ArrayExtensions.Append(nodeViews, new FlowNodeView[] { source });
                }
                if (ArrayExtensions.indexOf<FlowNodeView>(nodeViews, target) < 0)
                {
                    ArrayExtensions.Append(nodeViews, new FlowNodeView[] { target });
                }
            }
            // Flows are appended before nodes, so in _visualViews every flow view comes ahead of
            // every node view.
            ArrayExtensions.Append<IRenderable>(_visualViews, ArrayExtensions.toArray<SankeyFlowView2>(flowViews));
            ArrayExtensions.Append<IRenderable>(_visualViews, ArrayExtensions.toArray<FlowNodeView>(nodeViews));
        }

        /// <summary>
        /// Linear search using DataValueEqualityProvider equality that returns the first match. On
        /// a miss it creates a SankeyNodeView2 and appends it to the passed list, so the next
        /// lookup of an equal value finds it. Each lookup scans every node, so the total cost grows
        /// with flows times nodes.
        /// </summary>
        private FlowNodeView GetOrCreateNodeView(List<FlowNodeView> nodeViews, ChartValue value)
        {
            foreach (FlowNodeView nodeView in nodeViews)
            {
                if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(nodeView._value, value))
                {
                    return nodeView;
                }
            }
            SankeyNodeView2 created = new SankeyNodeView2(this, value, viewHost);
            ArrayExtensions.Append(nodeViews, new FlowNodeView[] { created });
            return created;
        }

        public ISankeyPlot _getSankeyRadialPlotDefinition()
        {
            return (ISankeyPlot)_definition;
        }

        public ISankeyPlotView _getSankeyRadialCoordinateSystemView()
        {
            return _coordinateSystemView() as ISankeyPlotView;
        }

        /// <summary>
        /// Node shapes come first, then flow shapes, each in the order of its own list.
        /// </summary>
        public List<RotatedRectangle> _getLayoutShapes()
        {
            List<RotatedRectangle> shapes = new List<RotatedRectangle>();
            foreach (FlowNodeView nodeView in _nodeViews)
            {
                ArrayExtensions.Append(shapes, new RotatedRectangle[] { nodeView._getLayoutShape() });
            }
            foreach (SankeyFlowView2 flowView in _flowViews)
            {
                ArrayExtensions.Append(shapes, new RotatedRectangle[] { flowView._getLayoutShape() });
            }
            return shapes;
        }

        public override SankeyPlotDefinition _getSankeyPlotDefinition()
        {
            return (SankeyPlotDefinition)_definition;
        }

        public override void _traverseNodeView<TContext>(Handler2<SankeyNodeView, TContext> handler, TContext context)
        {
            TraverseHelpers._traverseArrayWithTraverseContext<SankeyNodeView, FlowNodeView, TContext>(handler, _nodeViews, context, false);
        }

        public override void _traverseFlowView<TContext>(Handler2<SankeyFlowView, TContext> handler, TContext context)
        {
            TraverseHelpers._traverseArrayWithTraverseContext<SankeyFlowView, SankeyFlowView2, TContext>(handler, _flowViews, context, false);
        }
    }

    internal class SankeyRadialLayouter
    {
        public static readonly SankeyRadialLayouter _defaultLayouter = new SankeyRadialLayouter();

        /// <summary>
        /// Works only when the radial coordinate system view has a center; when _getCenter returns
        /// null, neither nodes nor flows are touched. Nodes are placed before flows are laid out.
        /// </summary>
        public void _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context, SankeyPlotView3 plotView)
        {
            if (plotView._getSankeyRadialCoordinateSystemView()._getCenter() != null)
            {
                LayoutNodes(renderer, context, plotView);
                LayoutFlows(renderer, bounds, context, plotView);
            }
        }

        /// <summary>
        /// Returns radians per unit of weight. A full circle, meaning no sweep or a sweep of at
        /// least TwoPi, has a gap after every node, so count gaps are taken out; a partial sweep
        /// has gaps only between nodes, so count − 1. For example, 3 nodes, gap 0.1 and total
        /// weight 10 give (TwoPi − 0.3) / 10 for a full circle and (1.5 − 0.2) / 10 = 0.13 for a
        /// sweep of 1.5. A zero total weight returns 0 rather than dividing.
        /// </summary>
        private double ComputeRadianPerWeight(List<FlowNodeView> nodeViews, double gap, double? sweep)
        {
            double totalWeight = ArrayExtensions.reduce<double, FlowNodeView>(nodeViews, (sum, nodeView) => sum + nodeView._weight(), 0);
            if (totalWeight == 0)
            {
                return 0;
            }
            if (!sweep.HasValue || sweep.Value >= HashHelper.TwoPi)
            {
                return (HashHelper.TwoPi - nodeViews.Count * gap) / totalWeight;
            }
            return (sweep.Value - (nodeViews.Count - 1) * gap) / totalWeight;
        }

        private double GetNodeHeightRatio(ISankeyPlot definition)
        {
            return definition._nodeHeightInPercentageOfRadius;
        }

        private double GetNodeGap(ISankeyPlot definition)
        {
            return definition._nodeGapInRadian;
        }

        private void LayoutNodes(IChartRenderer renderer, IRenderContext context, SankeyPlotView3 plotView)
        {
            double radius = plotView._getSankeyRadialCoordinateSystemView()._getRadius();
            ISankeyPlot definition = plotView._getSankeyRadialPlotDefinition();
            double gap = GetNodeGap(definition);
            // Node height is a fraction of the radius: a radius of 100 with a ratio of 0.2 gives
            // 20.
            double nodeHeight = radius * GetNodeHeightRatio(definition);
            double startAngle = HashHelper._degreeToRadian(definition._plotConfigOption.startAngle);
            double sweep = ResolveSweep(definition._plotConfigOption.sweep);
            double radianPerWeight = ComputeRadianPerWeight(plotView._nodeViews, gap, sweep);
            List<FlowNodeView> nodeViews = plotView._nodeViews;
            // A negative value means the gaps alone exceed the sweep. Nodes then get zero width
            // and the sweep is spread out as gaps instead; for example, a sweep of 1.5 over 3
            // nodes gives gaps of 0.5. An empty node list never reaches here, because a zero total
            // weight returns 0.
            if (radianPerWeight < 0)
            {
                radianPerWeight = 0;
                gap = sweep / nodeViews.Count;
            }
            PolarPoint2 location = new PolarPoint2(radius, startAngle);
            foreach (FlowNodeView nodeView in nodeViews)
            {
                nodeView._layout(renderer, context);
                // Each node gets its own clone, because location keeps moving below and a shared
                // instance would shift every node already placed.
                nodeView._setLocation(location.clone());
                nodeView._setWidthInRadian(radianPerWeight * nodeView._weight());
                // The node's own angle is then moved forward by its width divided by a stored
                // constant; only the clone changes, so the running location is unaffected.
                nodeView._getLocation()._radian += nodeView._getWidthInRadian() / EmbeddedArrays.GetDouble(24);
                nodeView._setHeightInRadius(nodeHeight);
                // The next node starts after this node's full width plus one gap; with a start of
                // 0, widths 0.5 and 0.3 and a gap of 0.1, the two nodes begin at 0 and 0.6 before
                // the adjustment above.
                location._radian += nodeView._getWidthInRadian() + gap;
            }
        }

        /// <summary>
        /// The sweep arrives in degrees. Any value at or above a stored threshold means a full
        /// circle of TwoPi, and anything below it is converted with _degreeToRadian.
        /// </summary>
        private double ResolveSweep(double sweep)
        {
            if (sweep >= EmbeddedArrays.GetDouble(18))
            {
                return HashHelper.TwoPi;
            }
            return HashHelper._degreeToRadian(sweep);
        }

        /// <summary>
        /// Flows are laid out in _flowViews order; the bounds argument is not used.
        /// </summary>
        private void LayoutFlows(IChartRenderer renderer, IRectangle bounds, IRenderContext context, SankeyPlotView3 plotView)
        {
            foreach (SankeyFlowView2 flowView in plotView._flowViews)
            {
                flowView._layout(renderer, context);
            }
        }
    }

    internal class SankeyPlotDefinition2<T0> : SankeyPlotBuilder<T0>, ISankeyPlotMarker where T0 : IPlotAreaDefinition
    {
        public SankeyPlotDefinition2(T0 plotArea, IDataSchema schema, PlotConfig3 config) : base(plotArea, schema, config)
        {
            // Gap and width are read once, at construction. A missing node option or a missing
            // value falls back to a stored default through _toNonNullNumber.
            ISankeyElement option = this._getSankeyPlotConfigOption();
            this._nodeGap = this.ResolveNodeGap(option);
            this._nodeWidth = this.ResolveNodeWidth(option);
        }

        protected override IPlotView CreateViewCore(ICoordinateSystemHostView view, IPlotData data)
        {
            // The data is cast with as, so data that is not ISankeyOptions reaches the view as
            // null.
            return new SankeyPlot2<ICoordinateSystemHostView, SankeyPlotDefinition2<T0>>(view, this, data as ISankeyOptions);
        }

        protected override IPlotData CreateDataCore(IDataSource2 source)
        {
            SankeyFlowsBuilderLenient data = new SankeyFlowsBuilderLenient(this, source);
            // The flows builder is initialized before it is returned, so callers receive it ready
            // to use.
            data._initialize();
            return data;
        }

        public double _nodeGap { get; private set; }

        public double _nodeWidth { get; private set; }

        public override string _getCoordinateSystemType()
        {
            return ResourceStrings.LookupString("", 58467);
        }

        private double ResolveNodeGap(ISankeyElement option)
        {
            SankeyNodeOption node = option.node;
            return HashHelper._toNonNullNumber(node == null ? null : node.nodeGap, EmbeddedArrays.GetDouble(29));
        }

        private double ResolveNodeWidth(ISankeyElement option)
        {
            SankeyNodeOption node = option.node;
            return HashHelper._toNonNullNumber(node == null ? null : node.width, EmbeddedArrays.GetDouble(46));
        }
    }

    internal class SankeyPlugin2 : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public SankeyPlugin2()
        {
            this.name = ResourceStrings.LookupString("", 63418);
            this.type = ResourceStrings.LookupString("", 63116);
            this.priority = 0;
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        public static readonly SankeyPlugin2 _defaultPlugin = new SankeyPlugin2();

        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition layout, PlotConfig3 config, IPlotCoordinateSystems coordinateSystems)
        {
            // Builds a definition only when the plot type matches and there is no inner config or
            // its axisMode is the default; any other config returns null.
            if (config.type == ResourceStrings.LookupString("", 60352) && (config.config == null || config.config.axisMode == default))
            {
                return new SankeyPlotDefinition2<ICoordinateLayoutDefinition>(layout, layout._findDataSchema(config.data), config);
            }
            return null;
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Answers for two interface names with itself and returns null for any other name.
            if (interfaceName == ResourceStrings.LookupString("", 62857) || interfaceName == ResourceStrings.LookupString("", 62723))
            {
                return this;
            }
            return null;
        }
    }
}
