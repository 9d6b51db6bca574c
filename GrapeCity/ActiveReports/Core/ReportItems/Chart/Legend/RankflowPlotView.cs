/*
 * Builds the views of a rankflow plot and drives their measuring, layout, overlap handling,
 * drawing and label traversal. The constructor makes one series view per data series. It also
 * makes an optional plot title and one label per category from the data-label text options scoped
 * "name" and "category". `_measure` collects the largest size of each label and node kind into a
 * `RankflowLayout`. `LayoutCore` clears label overlap before the base layout and the rankflow
 * layout policy run. `Draw` and `_traverseLabelView` visit the rank, flow-title, plot-title and
 * category-title labels in the same order.
 */
using System;
using System.Collections.Generic;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowPlotView<T0, T1> : AxisSystemBase<T0, T1, RankflowFlowView>, IClipping, ParallelPlotView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, ISwapAxesProvider, IRankflowLabelSource where T0 : ICoordinateSystemHostView where T1 : IRankflowPlotHost
    {
        /// <summary>
        /// Built once in the constructor and passed to every category template evaluation.
        /// </summary>
        private readonly IValueFormatter valueFormatter;
        private readonly IMeasurable2 titleView;
        private readonly System.Collections.Generic.List<IMeasurable2> categoryTitleViews;

        /// <summary>
        /// Category labels follow the order of `context._getCategoryValues()`. The list stays empty
        /// when no "category" option exists. The title view is null without a "name" option.
        /// </summary>
        public RankflowPlotView(T0 host, T1 plot, ChartContext3 context) : base(host, plot, context) { valueFormatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, _definition._pluginCollection); { CategoryValue[] categories = context._getCategoryValues(); TextOption titleOption = FindTextOption("name"); titleView = titleOption != null ? CreateTitleView(titleOption.template, titleOption) : null; categoryTitleViews = new System.Collections.Generic.List<IMeasurable2>(); { TextOption categoryOption = FindTextOption("category"); if (categoryOption != null) { foreach (CategoryValue category in categories) { var label = FormatCategoryLabel(category, categoryOption); categoryTitleViews.Add(CreateCategoryTitleView(label, categoryOption)); }; }; }; }; }
        /// <summary>
        /// The plot title is a `RankflowLabel` built from the raw template text. Category titles
        /// are `RankflowLabelView`s, which apply the option's fixed height and maximum width.
        /// </summary>
        private IMeasurable2 CreateTitleView(string text, TextOption option) => new RankflowLabel(this, text, option); private IMeasurable2 CreateCategoryTitleView(string text, TextOption option) => new RankflowLabelView(this, text, option);
        /// <summary>
        /// Returns the first definition whose option scope matches and which is a `TextOption`. A
        /// match that is not a `TextOption` is skipped and the search goes on. The result is null
        /// if nothing matches.
        /// </summary>
        private TextOption FindTextOption(string scope) { foreach (var definition in _definition._dataLabelDefinitions()) { var option = definition._getDataLabelOption(); if (option.scope == scope) { if (option is TextOption) return (TextOption)definition._getDataLabelOption(); } }; return null; }
        /// <summary>
        /// Without a template the category's own label is used. Otherwise the template is parsed on
        /// every call and evaluated against a token resolver bound to this plot, the category, the
        /// option's format and the shared formatter.
        /// </summary>
        private string FormatCategoryLabel(CategoryValue category, TextOption option) { var template = option != null && option.template != null ? option.template : null; if (template == null) return category._getLabel(); { var engine = TemplateSyntaxEngine._defaultSyntaxEngine(); var expression = engine.parse(template); var format = option != null ? option.format : null; var resolver = new RankflowTokenResolver(this, category, format, valueFormatter); return engine.evaluate(expression, resolver, _definition._plotConfigOption.plugins, _definition._pluginCollection); } }
        /// <summary>
        /// Maps the overlapping setting to a new resolver on each call. Zero or the
        /// `EmbeddedArrays` value at index 2 gives a flagger, the value at index 14 gives an
        /// adjuster, and anything else gives a `SetOverlapResolver`.
        /// </summary>
        protected ILabelOverlapResolver CreateOverlapHandler(GrapeCity.DataVisualization.Options.OverlappingLabels overlapping) { if ((int)overlapping == EmbeddedArrays.GetInt(2) || (int)overlapping == 0) return new LabelOverlapFlagger(); if ((int)overlapping == EmbeddedArrays.GetInt(14)) return new LabelOverlapAdjuster(); return new SetOverlapResolver(); }
        /// <summary>
        /// The flow number is the series' position in its parallel plot's list plus one, so the
        /// first series gets 1. A series missing from the list gets 0, because `IndexOf` returns
        /// -1.
        /// </summary>
        protected override RankflowFlowView CreateSeriesView(DataSeries2 series) { int index = System.Linq.Enumerable.ToList(series._getParallelPlot()._getSeriesList()).IndexOf(series); return new FlowSeries<T1, RankflowPlotView<T0, T1>>(this, series, index + 1); }
        /// <summary>
        /// Overlap state is reset on every label container first, so adjustments from an earlier
        /// pass do not carry into this layout.
        /// </summary>
        protected override void LayoutCore(IChartRenderer renderer, IRectangle bounds, IRenderContext context) { this._traverseDataLabelContainerView<IHitItem>(new Handler2<ILabelContainerView, IHitItem>(ResetOverlap), null); { base.LayoutCore(renderer, bounds, context); RankflowLayoutPolicy._defaultLayoutPolicy._layoutRankflowPlotView(renderer, bounds, context, this); } }
        /// <summary>
        /// Overlap is applied to overlay containers before inline ones. The base drawing runs
        /// inside `drawGroup` with a region over the plot rectangle and the plot transform. The
        /// rank and title labels are rendered after that call: for each flow the head rank, flow
        /// title, left rank and right rank, then the plot title, then each category title.
        /// </summary>
        public override void Draw(IChartRenderer renderer, IRenderContext context) { IRectangle rectangle = default; IRegion region = default; { RankflowPlotView<T0, T1>.DrawState state = new RankflowPlotView<T0, T1>.DrawState(); { state.owner = this; state.renderContext = context; rectangle = _rectangle(); region = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(rectangle.left, rectangle.top, rectangle.width, rectangle.height); this._traverseDataLabelContainerView<IHitItem>(new Handler2<ILabelContainerView, IHitItem>(state.ApplyOverlayOverlap), null); this._traverseDataLabelContainerView<IHitItem>(new Handler2<ILabelContainerView, IHitItem>(state.ApplyInlineOverlap), null); renderer.drawGroup(null, region, _transform, new ChartViewAction(state.DrawGroup)); foreach (var flow in seriesViews) { var headRankView = flow._getFlowHeadRankView(); if (headRankView != null) { headRankView._render(renderer, state.renderContext); }; var flowTitleView = flow._getFlowTitleView(); if (flowTitleView != null) { flowTitleView._render(renderer, state.renderContext); }; var leftRankView = flow._getFlowLeftRankView(); if (leftRankView != null) { leftRankView._render(renderer, state.renderContext); }; var rightRankView = flow._getFlowRightRankView(); if (rightRankView != null) { rightRankView._render(renderer, state.renderContext); }; }; { IMeasurable2 title = titleView; if (title != null) { title._render(renderer, state.renderContext); }; }; foreach (IMeasurable2 categoryTitle in categoryTitleViews) { categoryTitle._render(renderer, state.renderContext); }; }; } }
        /// <summary>
        /// Lets the nested `DrawState` callback reach `base.Draw`, which it cannot call directly.
        /// </summary>
        private void DrawBase(IChartRenderer renderer, IRenderContext context) { base.Draw(renderer, context); }
        /// <summary>
        /// Visits the base labels first, then the same labels in the same order as `Draw`. It
        /// returns as soon as a non-null context reports `_cancel`. `visitView` returns true to
        /// signal that stop, and null views are skipped.
        /// </summary>
        public override void _traverseLabelView<TContext>(Handler2<ITextLabelView, TContext> visit, TContext context) { base._traverseLabelView<TContext>(visit, context); if (context != null) { if (context._cancel) { return; }; }; { foreach (RankflowFlowView flow in seriesViews) { { System.Func<IMeasurable2, bool> visitView = view => { if (view != null) { visit(view, context); if (context != null) { if (context._cancel) { return true; }; }; }; return false; }; if (visitView(flow._getFlowHeadRankView())) return; if (visitView(flow._getFlowTitleView())) return; if (visitView(flow._getFlowLeftRankView())) return; if (visitView(flow._getFlowRightRankView())) return; }; }; { var title = titleView; if (title != null) { visit(title, context); if (context != null) { if (context._cancel) { return; }; }; }; }; TraverseHelpers._traverseArrayWithTraverseContext<ITextLabelView, IMeasurable2, TContext>(visit, categoryTitleViews, context, false); } }
        /// <summary>
        /// Each label is measured against the full available size, not against the space left over.
        /// Width and height maxima are kept separately per kind, so they may come from different
        /// labels. Example: head ranks of 40x10 and 30x14 give 40x14. A kind's size stays null when
        /// no view of that kind exists. The returned layout's overall size is the available size
        /// itself.
        /// </summary>
        public IRankflowMeasure _measure(IChartRenderer renderer, ISize available) { ISize headRankSize = default; ISize leftRankSize = default; ISize rightRankSize = default; ISize categoryTitleSize = default; ISize flowTitleSize = default; ISize titleSize = default; { RankflowPlotView<T0, T1>.MeasureState state = new RankflowPlotView<T0, T1>.MeasureState(); { state.renderer = renderer; state.available = available; state.maxNodeSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(25), EmbeddedArrays.GetDouble(25)); { foreach (RankflowFlowView flow in seriesViews) { { var headRankView = flow._getFlowHeadRankView(); if (headRankView != null) { var headSize = headRankView._measure(state.renderer, state.available).Size; if (headRankSize == null) headRankSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)); headRankSize.width = Math.Max(headRankSize.width, headSize.width); headRankSize.height = Math.Max(headRankSize.height, headSize.height); }; var flowTitleView = flow._getFlowTitleView(); if (flowTitleView != null) { var flowSize = flowTitleView._measure(state.renderer, state.available).Size; if (flowTitleSize == null) flowTitleSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)); flowTitleSize.width = Math.Max(flowTitleSize.width, flowSize.width); flowTitleSize.height = Math.Max(flowTitleSize.height, flowSize.height); }; var leftRankView = flow._getFlowLeftRankView(); if (leftRankView != null) { var leftSize = leftRankView._measure(state.renderer, state.available).Size; if (leftRankSize == null) leftRankSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)); leftRankSize.width = Math.Max(leftRankSize.width, leftSize.width); leftRankSize.height = Math.Max(leftRankSize.height, leftSize.height); }; var rightRankView = flow._getFlowRightRankView(); if (rightRankView != null) { var rightSize = rightRankView._measure(state.renderer, state.available).Size; if (rightRankSize == null) rightRankSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)); rightRankSize.width = Math.Max(rightRankSize.width, rightSize.width); rightRankSize.height = Math.Max(rightRankSize.height, rightSize.height); }; if (state.nodeHandler == null) { state.nodeHandler = new Handler2<NodeView, IHitItem>(state.MeasureNode); }; flow._traverseNodeView<IHitItem>(state.nodeHandler, null); }; }; }; { IMeasurable2 title = titleView; if (title != null) { titleSize = title._measure(state.renderer, state.available).Size; }; }; { foreach (IMeasurable2 categoryTitle in categoryTitleViews) { { var categorySize = categoryTitle._measure(state.renderer, state.available).Size; if (categoryTitleSize == null) categoryTitleSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)); categoryTitleSize.height = Math.Max(categoryTitleSize.height, categorySize.height); categoryTitleSize.width = Math.Max(categoryTitleSize.width, categorySize.width); }; }; }; return new RankflowLayout(state.available, state.maxNodeSize.width >= EmbeddedArrays.GetDouble(0) && state.maxNodeSize.height >= EmbeddedArrays.GetDouble(0) ? state.maxNodeSize : null, headRankSize, leftRankSize, rightRankSize, titleSize, categoryTitleSize, flowTitleSize); }; }; }
        /// <summary>
        /// Lets the layout policy walk the flow views with cancel support.
        /// </summary>
        public void _traverseRankflowFlowView<TContext>(Handler2<RankflowFlowView, TContext> visit, TContext context) where TContext : IHitItem { TraverseHelpers._traverseArrayWithTraverseContext<RankflowFlowView, RankflowFlowView, TContext>(visit, seriesViews, context, false); }
        /// <summary>
        /// Walks the category title labels in category order.
        /// </summary>
        public void _traverseRankflowCategoryTitleView<TContext>(Handler2<IMeasurable2, TContext> visit, TContext context) where TContext : IHitItem { TraverseHelpers._traverseArrayWithTraverseContext<IMeasurable2, IMeasurable2, TContext>(visit, categoryTitleViews, context, false); }
        public IMeasurable2 _getRankflowTitleView() => titleView;
        /// <summary>
        /// The resolver is chosen by each container's own overlapping setting.
        /// </summary>
        private void ResetOverlap(ILabelContainerView container, IHitItem item) { var overlappingLabels = container._getOverlappingLabels(); var resolver = CreateOverlapHandler(overlappingLabels); resolver._resetOverlap(container); }
        /// <summary>
        /// Carries the plot and render context into the delegates passed to traversal and
        /// `drawGroup`.
        /// </summary>
        private sealed class DrawState
        {
            public RankflowPlotView<T0, T1> owner;
            public IRenderContext renderContext;

            public DrawState()
            {
            }

            /// <summary>
            /// Handles only containers whose overlay display is non-zero; `ApplyInlineOverlap`
            /// takes the rest.
            /// </summary>
            internal void ApplyOverlayOverlap(ILabelContainerView container, IHitItem item)
            {
                if (container._getOverlayDisplay() != 0)
                {
                    owner.CreateOverlapHandler(container._getOverlappingLabels())._applyOverlap(container);
                }
            }

            internal void ApplyInlineOverlap(ILabelContainerView container, IHitItem item)
            {
                if (container._getOverlayDisplay() == 0)
                {
                    owner.CreateOverlapHandler(container._getOverlappingLabels())._applyOverlap(container);
                }
            }

            /// <summary>
            /// Called back by `renderer.drawGroup`, so the base drawing happens inside that group.
            /// </summary>
            internal void DrawGroup(IChartRenderer renderer)
            {
                owner.DrawBase(renderer, renderContext);
            }
        }

        /// <summary>
        /// Shared across every flow's node traversal in one `_measure` call. One handler is created
        /// lazily and reused.
        /// </summary>
        private sealed class MeasureState
        {
            public IChartRenderer renderer;
            public ISize available;
            /// <summary>
            /// Starts from an `EmbeddedArrays` constant in both dimensions and grows in place as
            /// nodes are measured.
            /// </summary>
            public ISize maxNodeSize;
            public Handler2<NodeView, IHitItem> nodeHandler;

            public MeasureState()
            {
            }

            /// <summary>
            /// A null measure result leaves the maximum unchanged. Otherwise width and height grow
            /// independently.
            /// </summary>
            internal void MeasureNode(NodeView node, IHitItem item)
            {
                ISize size = default;
                IMeasureResult result = node._measure(renderer, available);
                if (result != null)
                {
                    size = result.Size;
                    maxNodeSize.width = Math.Max(maxNodeSize.width, size.width);
                    maxNodeSize.height = Math.Max(maxNodeSize.height, size.height);
                }
            }
        }
    }
}
