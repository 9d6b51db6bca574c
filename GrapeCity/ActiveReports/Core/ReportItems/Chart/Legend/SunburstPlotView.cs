/*
 * Lays out and draws a sunburst chart, a ring of nested data points around a center.
 * SunburstLayoutEngine.covert takes the visible children of a hierarchical point, measures the
 * tree depth to split the radial span into equal bands, then recursively gives each visible node
 * an angular share proportional to its layout value; each node's children are placed inside their
 * parent's angular range in the next band. SunburstPlotView reads start angle, sweep, inner radius
 * and offset from the plot config and hands them, with the root point view, to a layout builder in
 * LayoutCore. Draw, _hitTest and _query all walk the point tree through _traverseVisualPointView,
 * which never passes the root itself to its visitor.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class SunburstLayoutEngine {
        public void covert(IHierarchicalPointView a, double b, double c, double d, double e, double f, double g, double? h, IChartRenderer i) {
            if (!h.HasValue) {
                h = new double?(EmbeddedArrays.GetDouble(0));
            }
            // Builds the visibility delegate only once and stores it in a static field, so later
            // calls reuse the same instance.
            Func<IHierarchicalPointView, bool> visibleFilter = PredicateCache.VisibleNodeFilter;
            if (visibleFilter == null) {
                visibleFilter = new Func<IHierarchicalPointView, bool>(PredicateCache.Instance.IsNodeVisible);
                PredicateCache.VisibleNodeFilter = visibleFilter;
            }
            List<IHierarchicalPointView> list = ArrayExtensions.filter<IHierarchicalPointView>(a._children, visibleFilter);
            HierarchicalLayoutPolicyBase policy = a._getHierarchicalPlotView()._getPointViewLayoutPolicy();
            double levels = GetDepth(list) + EmbeddedArrays.GetDouble(1);
            double offset = (double)h.Value * (g - f);
            double thickness = (g - f - offset) / (levels - EmbeddedArrays.GetDouble(1));
            double total = SumVisualValues(list, policy);
            ems root = new ems(list, b, c, d, d + e, f, f + thickness, EmbeddedArrays.GetDouble(0), total);
            LayoutNodes(root, policy, offset, thickness);
        }

        /// <summary>
        /// Adds up the policy's layout value for every node in the list, in list order. An empty
        /// list returns the starting seed unchanged.
        /// </summary>
        private double SumVisualValues(List<IHierarchicalPointView> a, HierarchicalLayoutPolicyBase b) {
            double num = EmbeddedArrays.GetDouble(0);
            int i = EmbeddedArrays.GetInt(0);
            while (i < a.Count)
            {
                double num2 = b._getLayoutVisualValue(ArrayExtensions.Get<IHierarchicalPointView>(a, i));
                num += num2;
                i += EmbeddedArrays.GetInt(1);
            }
            return num;
        }

        /// <summary>
        /// Walks the tree recursively. A null or empty list yields GetDouble(0). Otherwise the
        /// result is the deepest child subtree plus GetDouble(1). It counts all children, visible
        /// or not, because it reads _children directly.
        /// </summary>
        private double GetDepth(List<IHierarchicalPointView> a) {
            if (a == null || a.Count <= EmbeddedArrays.GetInt(0)) {
                return EmbeddedArrays.GetDouble(0);
            }
            double num = EmbeddedArrays.GetDouble(0);
            for (int num2 = EmbeddedArrays.GetInt(0); num2 < a.Count; num2 += EmbeddedArrays.GetInt(1)) {
                double num3 = GetDepth(ArrayExtensions.Get<IHierarchicalPointView>(a, num2)._children);
                if (num < num3) {
                    num = num3;
                }
            }
            return num + EmbeddedArrays.GetDouble(1);
        }

        /// <summary>
        /// Places every node of one ring and then recurses into that node's children. a.InnerRadius
        /// serves as the running start angle, and a.RingThickness is the angular span shared out in
        /// proportion to each node's layout value.
        /// </summary>
        private void LayoutNodes(ems a, HierarchicalLayoutPolicyBase b, double c, double d) {
            SumContext context = new SumContext();
            context.LayoutPolicy = b;
            double total = ArrayExtensions.reduce<double, IHierarchicalPointView>(a.VisibleNodes, new Func<double, IHierarchicalPointView, double>(context.AddVisualValue), EmbeddedArrays.GetDouble(0));
            // The raw sum is combined with a.Gap through MathHelper.huv before shares are
            // computed. The per-node sweep is therefore relative to this adjusted total, not the
            // plain sum.
            total = MathHelper.huv(total, a.Gap);
            double angle = a.InnerRadius;
            // Skips the division when total equals GetDouble(0), the seed of the sum, and uses
            // that value as unit instead. For example, a node value of 2 with an adjusted total of
            // 8 receives a quarter of RingThickness.
            double unit = (total != EmbeddedArrays.GetDouble(0)) ? (a.RingThickness / total) : EmbeddedArrays.GetDouble(0);
            for (int index = EmbeddedArrays.GetInt(0); index < a.VisibleNodes.Count; index += EmbeddedArrays.GetInt(1)) {
                // The cast assumes every visible node is a DataPointView.
                DataPointView node = ArrayExtensions.Get<IHierarchicalPointView>(a.VisibleNodes, index) as DataPointView;
                double value = context.LayoutPolicy._getLayoutVisualValue(node);
                double sweep = value * unit;
                // By default the node's center is the ring's a.Margin and a.CenterX, which
                // children inherit from their parent.
                double x = a.Margin;
                double y = a.CenterX;
                // Only rings whose a.CenterY equals the value covert passes for the root take this
                // branch. There the center is pushed outward by c along angle + sweep /
                // GetDouble(24), so the top level appears detached.
                if (a.CenterY == EmbeddedArrays.GetDouble(0)) {
                    x = a.Margin + c * MathHelper.cos(angle + sweep / EmbeddedArrays.GetDouble(24));
                    y = a.CenterX + c * MathHelper.sin(new double?(angle + sweep / EmbeddedArrays.GetDouble(24)));
                }
                node.layout(GeometryFactory.buildPoint(x, y), a.StartAngle, a.SweepAngle, angle, sweep);
                if (node._children.Count > EmbeddedArrays.GetInt(0))
                {
                    Func<IHierarchicalPointView, bool> childFilter = PredicateCache.VisibleChildFilter;
                    if (childFilter == null) {
                        childFilter = new Func<IHierarchicalPointView, bool>(PredicateCache.Instance.IsChildVisible);
                        PredicateCache.VisibleChildFilter = childFilter;
                    }
                    // The child ring spans exactly the parent node's angular range, starting from
                    // the parent's own band value a.StartAngle and extending by d. Its level is
                    // a.CenterY + GetDouble(1), and it receives the node's value as its total.
                    ems child = new ems(ArrayExtensions.filter<IHierarchicalPointView>(node._children, childFilter), x, y, angle, angle + sweep, a.StartAngle, a.StartAngle + d, a.CenterY + EmbeddedArrays.GetDouble(1), value);
                    LayoutNodes(child, context.LayoutPolicy, c, d);
                }
                // Advances the start angle so the next sibling begins where this one ended.
                angle += sweep;
            }
        }

        public SunburstLayoutEngine() {
        }

        [Serializable]
        private sealed class PredicateCache {
            public static Func<IHierarchicalPointView, bool> VisibleNodeFilter;

            public static Func<IHierarchicalPointView, bool> VisibleChildFilter;

            public static readonly SunburstLayoutEngine.PredicateCache Instance = new SunburstLayoutEngine.PredicateCache();

            public PredicateCache() {
            }

            internal bool IsNodeVisible(IHierarchicalPointView a) {
                return a._isVisible();
            }

            internal bool IsChildVisible(IHierarchicalPointView a) {
                return a._isVisible();
            }
        }

        /// <summary>
        /// Carries the layout policy into the reduce callback in LayoutNodes. LayoutPolicy must be
        /// set before AddVisualValue runs.
        /// </summary>
        private sealed class SumContext {
            public SumContext() {
            }

            internal double AddVisualValue(double b, IHierarchicalPointView c) {
                return b + this.LayoutPolicy._getLayoutVisualValue(c);
            }

            public HierarchicalLayoutPolicyBase LayoutPolicy;
        }
    }


    internal class SunburstPlotView<T0, T1> : HierarchicalPlotViewBase<T0, T1, DataPointView>, IHierarchicalDataView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, ChartContext2 where T0 : ICoordinateSystemHostView where T1 : IPlotElement {
        private readonly IPointVisibilityRule pointVisibilityPolicy;

        private double? cachedOffset;

        /// <summary>
        /// Reverses PointViews before the visibility policy is built, so that policy is given the
        /// reversed order.
        /// </summary>
        public SunburstPlotView(T0 a, T1 b, PlotContext3 c) : base(a, b, c) {
            ArrayExtensions.reverse<IPointView2>(this.PointViews);
            this.pointVisibilityPolicy = VisibilityBuilders._buildInPointVisibilityPolicyBuilders().pointVisibilityPolicy(this, b._plotConfigOption.plugins, b._pluginCollection);
        }

        protected override string ComputeViewKey() {
            string baseKey = base.ComputeViewKey();
            // Prefixes the base key with a looked-up resource string before hashing, so sunburst
            // keys differ from the base class's keys.
            return HashHelper._hashCode(ResourceStrings.LookupString("", 58944) + baseKey);
        }

        protected override DataPointView CreateRootPointView(IHierarchicalPointData a) {
            return new DonutPointView2(this, null, a);
        }

        public override IRenderableList _getDataLabelsRender() {
            return new PieLabelRenderer();
        }

        /// <summary>
        /// Returns the first offset entry, clamped between GetDouble(25) and GetDouble(1), and
        /// caches it after the first success. If the list is missing, empty, or its first entry is
        /// null, nothing is cached and null is returned; covert then substitutes its own default.
        /// </summary>
        private double? GetOffset() {
            if (!this.cachedOffset.HasValue) {
                List<ValueOption> offset = this._definition._plotConfigOption.offset;
                if (offset != null && offset.Count > EmbeddedArrays.GetInt(0)) {
                    if (ArrayExtensions.Get<ValueOption>(offset, EmbeddedArrays.GetInt(0)) != null) {
                        double value = ArrayExtensions.Get<ValueOption>(offset, EmbeddedArrays.GetInt(0)).value;
                        if (value > EmbeddedArrays.GetDouble(1)) {
                            value = EmbeddedArrays.GetDouble(1);
                        } else if (value < EmbeddedArrays.GetDouble(25)) {
                            value = EmbeddedArrays.GetDouble(25);
                        }
                        this.cachedOffset = new double?(value);
                    }
                }
            }
            return this.cachedOffset;
        }

        /// <summary>
        /// Falls back to GetDouble(0) when the config has no inner radius.
        /// </summary>
        protected double GetInnerRadius() {
            double? innerRadius = this._definition._plotConfigOption.innerRadius;
            if (innerRadius.HasValue) {
                return innerRadius.Value;
            }
            return EmbeddedArrays.GetDouble(0);
        }

        /// <summary>
        /// Walks the visual points and collects every non-root node that the expression filter
        /// accepts. The GetInt(0) flag selects which of the two traversals is used.
        /// </summary>
        public override List<IPointView2> _query(string a) {
            SunburstPlotView<T0, T1>.QueryContext context = new SunburstPlotView<T0, T1>.QueryContext();
            context.results = new List<IPointView2>();
            context.filter = new ExpressionEvaluator2(a, this._definition._pluginCollection);
            this._traverseVisualPointView<IHitItem>(new Handler2<DataPointView, IHitItem>(context.CollectMatch), EmbeddedArrays.GetInt(0) != 0, null);
            return context.results;
        }

        protected double GetSweepAngle() {
            // Scales the configured sweep by PI over GetDouble(19) to get the angular value passed
            // to layout.
            return this._definition._plotConfigOption.sweep * MathHelper.PI / EmbeddedArrays.GetDouble(19);
        }

        protected double GetStartAngle() {
            // Converts startAngle with the same scale as GetSweepAngle, then adds a fixed angular
            // shift of PI * GetDouble(26) / GetDouble(24).
            return this._definition._plotConfigOption.startAngle * MathHelper.PI / EmbeddedArrays.GetDouble(19) + MathHelper.PI * EmbeddedArrays.GetDouble(26) / EmbeddedArrays.GetDouble(24);
        }

        /// <summary>
        /// Returns null at once for another z-level. Inside the bounds, each node is tested in turn
        /// and the first non-null result is returned. Otherwise the base class's test runs.
        /// </summary>
        public override IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c) {
            SunburstPlotView<T0, T1>.HitTestState state = new SunburstPlotView<T0, T1>.HitTestState();
            state.ZLevel = b;
            state.Point = a;
            state.Results = c;
            if (this._zLevel != state.ZLevel) {
                return null;
            }
            IRectangle bounds = this._rectangle();
            if (bounds != null && bounds.contains(state.Point)) {
                // The global qualifier picks the namespace-level HitTestState, which carries
                // _hitTestResult and _cancel, rather than the nested class of the same name.
                var hitState = new global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.HitTestState();
                this._traverseVisualPointView<IHitTestable2>(new Handler2<DataPointView, IHitTestable2>(state.HitTestNode), EmbeddedArrays.GetInt(1) != 0, hitState);
                if (hitState._hitTestResult != null) {
                    return hitState._hitTestResult;
                }
            }
            return base._hitTest(state.Point, state.ZLevel, state.Results);
        }

        /// <summary>
        /// Does nothing at all, including the base layout, when there is no root point view. The
        /// style settings are applied between beginTransform and restoreTransform so they do not
        /// leak past this layout. If no layout builder is found, only the base layout runs.
        /// </summary>
        protected override void LayoutCore(IChartRenderer a, IRectangle b, IRenderContext c) {
            DataPointView root = this.RootPointView;
            if (root != null) {
                a.beginTransform();
                ChartStyleConverter._applyDataPointStyleOption(a, this._definition._plotConfigOption.style);
                ChartStyleConverter._applyTextStyleOption(a, this._definition._plotConfigOption.textStyle);
                emu builders = emu._defaultBuildInSunburstPlotViewLayoutBuilderCollection();
                PlotViewLayout layout = builders._sunburstPlotViewLayout(this, this._definition._plotConfigOption.plugins, this._definition._pluginCollection);
                if (layout != null) {
                    layout._layout(a, b, c, root, this.GetStartAngle(), this.GetSweepAngle(), this.GetInnerRadius(), this.GetOffset());
                }
                a.restoreTransform();
                base.LayoutCore(a, b, c);
            }
        }

        public DataPointView _getRootSunburstPointView() {
            return this.RootPointView;
        }

        public IPointVisibilityRule _getPointVisibilityPolicy() {
            return this.pointVisibilityPolicy;
        }

        /// <summary>
        /// Chooses between _traversePointView and _deepLastTraversePointView with b. The wrapper
        /// visits drop the root, so a visitor only ever sees real data points. A null root means no
        /// visits.
        /// </summary>
        public void _traverseVisualPointView<TContext>(Handler2<DataPointView, TContext> a, bool b, TContext c) where TContext : IHitItem {
            SunburstPlotView<T0, T1>.TraversalContext<TContext> context = new SunburstPlotView<T0, T1>.TraversalContext<TContext>();
            context.Owner = this;
            context.Visitor = a;
            if (this.RootPointView == null) {
                return;
            }
            if (b) {
                this.RootPointView._traversePointView<TContext>(new Handler2<DataPointView, TContext>(context.VisitNode), c);
                return;
            }
            this.RootPointView._deepLastTraversePointView<TContext>(new Handler2<DataPointView, TContext>(context.VisitNodeDeepLast), c);
        }

        /// <summary>
        /// Draws plain nodes straight away during the walk and defers the others. Deferred nodes
        /// are then drawn after them, selected nodes first, then floating nodes, then hovered
        /// nodes, so each later group is rendered over the earlier ones.
        /// </summary>
        public override void Draw(IChartRenderer a, IRenderContext b) {
            SunburstPlotView<T0, T1>.DrawContext context = new SunburstPlotView<T0, T1>.DrawContext();
            context.owner = this;
            context.canvas = a;
            context.renderBuffer = b;
            context.hoverNodes = new List<DataPointView>();
            context.floatingNodes = new List<DataPointView>();
            context.selectedNodes = new List<DataPointView>();
            context.canvas.beginTransform();
            ChartStyleConverter._applyDataPointStyleOption(context.canvas, this._definition._plotConfigOption.style);
            ChartStyleConverter._applyTextStyleOption(context.canvas, this._definition._plotConfigOption.textStyle);
            this._traverseVisualPointView<IHitItem>(new Handler2<DataPointView, IHitItem>(context.CollectNode), EmbeddedArrays.GetInt(0) != 0, null);
            ArrayExtensions.forEach<DataPointView>(context.selectedNodes, new Action<DataPointView>(context.RenderSelectedNode));
            ArrayExtensions.forEach<DataPointView>(context.floatingNodes, new Action<DataPointView>(context.RenderFloatingNode));
            ArrayExtensions.forEach<DataPointView>(context.hoverNodes, new Action<DataPointView>(context.RenderHoverNode));
            context.canvas.restoreTransform();
        }

        private sealed class HitTestState {
            public IPoint2 Point;

            public int ZLevel;

            public IPredicate<IHitTestResult> Results;

            public HitTestState() {
            }

            /// <summary>
            /// Stores the node's result on the shared hit item and sets _cancel once a hit is
            /// found, so the traversal can stop at the first hit.
            /// </summary>
            internal void HitTestNode(DataPointView d, IHitTestable2 e) {
                e._hitTestResult = d._hitTest(this.Point, this.ZLevel, this.Results);
                if (e._hitTestResult != null) {
                    e._cancel = EmbeddedArrays.GetInt(1) != 0;
                }
            }
        }

        private sealed class TraversalContext<T2> where T2 : IHitItem {
            public SunburstPlotView<T0, T1> Owner;

            public Handler2<DataPointView, T2> Visitor;

            public TraversalContext() {
            }

            internal void VisitNode(DataPointView c, T2 d) {
                if ((object)c != (object)this.Owner.RootPointView) {
                    this.Visitor.Invoke(c, d);
                }
            }

            internal void VisitNodeDeepLast(DataPointView c, T2 d) {
                if ((object)c != (object)this.Owner.RootPointView) {
                    this.Visitor.Invoke(c, d);
                }
            }
        }

        private sealed class DrawContext {
            public SunburstPlotView<T0, T1> owner;

            public List<DataPointView> hoverNodes;

            public List<DataPointView> floatingNodes;

            public List<DataPointView> selectedNodes;

            public IChartRenderer canvas;

            public IRenderContext renderBuffer;

            public DrawContext() {
            }

            /// <summary>
            /// Hover is checked first, so a node that is both hovered and selected goes to the
            /// hover list. Hovered and floating nodes are deferred only when the hover policy's
            /// _changeVisualViewOrder is set; otherwise they fall through to the selection check or
            /// are rendered immediately.
            /// </summary>
            internal void CollectNode(DataPointView g, IHitItem h) {
                if (g._isHover() && this.owner._definition._hoverBehaviorPolicy._changeVisualViewOrder) {
                    DataPointView[] hovered = new DataPointView[EmbeddedArrays.GetInt(1)];
                    hovered[EmbeddedArrays.GetInt(0)] = g;
                    ArrayExtensions.Append<DataPointView>(this.hoverNodes, hovered);
                    return;
                }
                if (g._floated && this.owner._definition._hoverBehaviorPolicy._changeVisualViewOrder) {
                    DataPointView[] floating = new DataPointView[EmbeddedArrays.GetInt(1)];
                    floating[EmbeddedArrays.GetInt(0)] = g;
                    ArrayExtensions.Append<DataPointView>(this.floatingNodes, floating);
                    return;
                }
                if (g._isSelected()) {
                    DataPointView[] selected = new DataPointView[EmbeddedArrays.GetInt(1)];
                    selected[EmbeddedArrays.GetInt(0)] = g;
                    ArrayExtensions.Append<DataPointView>(this.selectedNodes, selected);
                    return;
                }
                g._render(this.canvas, this.renderBuffer);
            }

            internal void RenderSelectedNode(DataPointView g) {
                g._render(this.canvas, this.renderBuffer);
            }

            internal void RenderFloatingNode(DataPointView g) {
                g._render(this.canvas, this.renderBuffer);
            }

            internal void RenderHoverNode(DataPointView g) {
                g._render(this.canvas, this.renderBuffer);
            }
        }

        private sealed class QueryContext {
            public ExpressionEvaluator2 filter;

            public List<IPointView2> results;

            public QueryContext() {
            }

            /// <summary>
            /// Appends the node to results only when the filter evaluates true for it.
            /// </summary>
            internal void CollectMatch(DataPointView c, IHitItem d) {
                if (this.filter.evaluate(c)) {
                    IPointView2[] matched = new IPointView2[EmbeddedArrays.GetInt(1)];
                    matched[EmbeddedArrays.GetInt(0)] = c;
                    ArrayExtensions.Append<IPointView2>(this.results, matched);
                }
            }
        }
    }
}
