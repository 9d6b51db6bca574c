/*
 * Lays out, renders and hit-tests a chart plot area that holds layout views, the plot views inside
 * them, and optional back and front legend layers. Data enters through _loadDataSources, which
 * loads the layout views and then builds overlays and legend layers. _layoutData, or _layout when
 * _isDataDirty is set, re-runs data layout and then refreshes the legends. During layout the
 * legend layers narrow the area to an inner rectangle, which is put on the render context only
 * while the child views lay out. Rendering draws back legend, layout views, then front legend, and
 * hit testing checks them in the reverse order.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// PlotAreaView
    /// </summary>
    internal class PlotAreaView : LayoutViewBase<IChartView, IPlotAreaDefinition2>, IView, IInterfaceQueryable, IChartPlot, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILayoutRootView, ICoordinateSystemLayout, IBoundable, ILayoutable, IIdentifiableView, IDisposableResource, ISelectableView, IShowTrackerProvider, IPlotAreaModel, IShapesContainer, IRelatedTooltipProvider
    {
        /// <summary>
        /// Seed for the view id; ComputeId hashes it together with a fixed prefix, so equal seeds
        /// give equal ids.
        /// </summary>
        private readonly string idSeed;
        /// <summary>
        /// Filled by the first Id() call and reused after that.
        /// </summary>
        private string cachedId;
        /// <summary>
        /// Holds the selection result only while RenderContent runs, so _hasSelection answers from
        /// it instead of walking the layout views again; it is null at all other times.
        /// </summary>
        private bool? selectionState;
        /// <summary>
        /// Built by BuildLegendLayers and left null when the definition has no builder for this
        /// layer; every use checks for null.
        /// </summary>
        private ILegendLayerView backLegendLayer;
        private ILegendLayerView frontLegendLayer;
        private IColorIterator colorIterator;

        /// <summary>
        /// When true, _layout runs _layoutData before the normal layout.
        /// </summary>
        public bool _isDataDirty { get; set; } = false;

        public PlotAreaView(IChartView a, IPlotAreaDefinition2 b, string c) : base(a, b)
        {
            idSeed = c;

            // Uses the private setter of _colorIterator, wrapping the palette provider taken from
            // the definition.
            _colorIterator = new PaletteColorProvider(b._getPaletteColorProvider());

            _isDataDirty = false;
        }

        protected string ComputeId()
        {
            string a = idSeed;
            return HashHelper._hashCode("PlotAreaView:" + a);
        }

        protected override PaddingOption GetMargin()
        {
            return layoutDefinitionSource._plotAreaOption.padding;
        }

        protected override string GetGroupName()
        {
            return "PlotAreaView";
        }

        public override void _layout(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            // Data layout must come before the geometric layout, so the child views and legends
            // lay out from current data.
            if (_isDataDirty) _layoutData();

            base._layout(a, b, c);
        }

        protected override void OnLayoutComplete(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            // The transform begun here is restored at the end of the method, so the plot-area
            // style applied next stays within this layout pass.
            a.beginTransform();
            ApplyPlotAreaStyle(a);
            // Cleared first so that nothing reached during this pass sees an inner rectangle left
            // over from an earlier pass.
            c._innerPlotAreaRect = null;
            // Works on a copy so that clamping negative sizes to zero leaves the caller's
            // rectangle unchanged.
            b = b.clone();
            if (b.width < 0) b.width = 0;
            if (b.height < 0) b.height = 0;

            // Margin values are fractions of the plot area size; for example, with width 200, Left
            // 0.1 and right 0.05, left moves by 20 and width shrinks by 30 to 170.
            MarginOption plotsMarginOption = layoutDefinitionSource._plotAreaOption.plotsMargin;

            c._plotsMarginRectangle = null;
            if (plotsMarginOption != null)
            {
                IRectangle plotsMarginRect = b.clone();

                double width = plotsMarginRect.width;
                double height = plotsMarginRect.height;

                plotsMarginRect.left += plotsMarginOption.Left * width;
                plotsMarginRect.top += plotsMarginOption.Top * height;

                plotsMarginRect.width -= plotsMarginOption.Left * width + plotsMarginOption.right * width;
                plotsMarginRect.height -= plotsMarginOption.Top * height + plotsMarginOption.bottom * height;

                c._plotsMarginRectangle = plotsMarginRect;
            }

            // Each legend layer lays itself out in the full rectangle and returns the area it
            // leaves free; without a layer the full rectangle counts as free.
            IRectangle frontBoundary = b;
            if (backLegendLayer != null) frontBoundary = backLegendLayer._layout(a, b, c);

            IRectangle backBoundary = b;
            if (frontLegendLayer != null) backBoundary = frontLegendLayer._layout(a, b, c);

            // The plots get only the area that both legend layers leave free.
            var intersectionRect = RectangleHelper._intersectionOfRectangle(frontBoundary, backBoundary);

            // An empty intersection can give negative sizes, which are clamped to zero.
            if (intersectionRect.width < 0) intersectionRect.width = 0;

            if (intersectionRect.height < 0) intersectionRect.height = 0;

            // The context gets a copy, so changes made by child views do not alter
            // intersectionRect.
            c._innerPlotAreaRect = intersectionRect.clone();

            List<IPlugin> pluginDefinitions = layoutDefinitionSource._plotAreaOption.plugins;
            PluginRegistry pluginCollection = layoutDefinitionSource._pluginCollection;

            // The layouter is built from the plot-area plugin definitions and may be null, in
            // which case this step is skipped.
            ILayouter innerPlotAreaLayouter = PlotAreaLayoutBuilders._buildInPlotAreaDefinitionBuilders()._buildLayouting(pluginDefinitions, pluginCollection);
            if (innerPlotAreaLayouter != null) innerPlotAreaLayouter.layouting(intersectionRect.clone(), this);

            foreach (var layoutView in _getLayoutViews())
            {
                // Every layout view lays out in the same inner rectangle.
                layoutView._layout(a, intersectionRect, c);
            }

            // Both context rectangles are valid only during this layout pass and are cleared
            // before returning.
            c._innerPlotAreaRect = null;
            c._plotsMarginRectangle = null;

            a.restoreTransform();
        }

        protected override void RenderOverlay(IChartRenderer a, IRenderContext b)
        {
            var baseRect = _getRectangle();

            // resolve exact plot area background size
            double? strokeWidth = _getStyle().strokeWidth;
            // The background rectangle shrinks by the stroke width when the fill is visible or a
            // positive stroke is set; with no stroke set, the inflate amount defaults to zero.
            if (!ColorBuilder._isTransparent(_getStyle().fill) || (strokeWidth.HasValue && strokeWidth.Value > 0))
                baseRect = RectangleHelper._inflateRectangle(baseRect, -strokeWidth.GetValueOrDefault(), -strokeWidth.GetValueOrDefault());

            var baseRegion = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(baseRect.left, baseRect.top,
                baseRect.width, baseRect.height);

            // At the current z-level the content is drawn inside a group built with the background
            // region; at other levels it is drawn directly.
            if (_zLevel == b._currentZLevel)
            {
                a.drawGroup(null, baseRegion, null,
                    c => RenderContent(c, LayoutRectangle, b));
            }
            else
            {
                RenderContent(a, LayoutRectangle, b);
            }
        }

        protected override void RenderContent(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            // Clears the overlap state that rotatable labels kept from an earlier render, before
            // anything is drawn again.
            ResetLabelOverlaps();

            // Computed once per render and cached for _hasSelection calls made while the children
            // draw.
            selectionState = HasLayoutSelection();

            a.beginTransform();

            // apply style first so that the text style within the graphic group is correct
            ApplyPlotAreaStyle(a);

            // Drawing order is back legend, layout views, front legend, so the front legend ends
            // up on top.
            if (backLegendLayer != null) backLegendLayer._render(a, c);
            foreach (var layoutView in _getLayoutViews())
            {
                layoutView._render(a, c);
            }

            if (frontLegendLayer != null) frontLegendLayer._render(a, c);

            a.restoreTransform();

            // Clearing the cache makes _hasSelection check the layout views live again outside
            // rendering.
            selectionState = null;
        }

        private void ResetLabelOverlaps()
        {
            // Walks each plot view of each layout view, then each of its labels, and resets only
            // labels that can rotate.
            foreach (var layoutView in _getLayoutViews())
            {
                layoutView._traversePlotView<IHitItem>((plotView, prms) =>
                {
                    ((ILabelTraversal)plotView)._traverseLabelView<IHitItem>((labelView, param1) =>
                    {
                        if (labelView is IRotatableLabelView)
                            (labelView as IRotatableLabelView)._setOverlap(null);
                    }, null);
                }, null);
            }
        }

        private bool HasLayoutSelection()
        {
            // Returns true at the first layout view that has a selection; returns false when none
            // has one or there are no layout views.
            foreach (var layoutView in _getLayoutViews())
            {
                if (layoutView._hasSelection()) return true;
            }

            return false;
        }

        protected void ApplyPlotAreaStyle(IChartRenderer a)
        {
            // The shape style is applied before the text style; both come from the plot-area
            // options.
            ChartStyleConverter._applyStyleOption(a, layoutDefinitionSource._plotAreaOption.style);
            ChartStyleConverter._applyTextStyleOption(a, layoutDefinitionSource._plotAreaOption.textStyle);
        }

        private void GenerateOverlays()
        {
            // Each plot view produces its own overlays.
            foreach (var plotView in _getPlotViews())
            {
                plotView._generateOverlays();
            }
        }

        private void BuildLegendLayers()
        {
            List<IPlugin> pluginDefinitions = layoutDefinitionSource._plotAreaOption.plugins;
            PluginRegistry pluginCollection = layoutDefinitionSource._pluginCollection;

            // The legend layer definition is chosen from the plot-area plugin definitions and the
            // plugin registry.
            ILegendLayerDefinition legendLayerDefinition = cgc._buildInLegendLayerDefinitionBuilders()._legendLayerDefinition(pluginDefinitions, pluginCollection);
            // One list of legend views is built and handed to both layer builders.
            List<ILegendView> legendViews =
                new LegendViewBuilder(legendLayerDefinition._getLegendViewBuilder())._buildLegendViews(this); // bind legend views to the legend layer view

            if (legendLayerDefinition._backLegendLayerViewBuilder != null)
                backLegendLayer = legendLayerDefinition._backLegendLayerViewBuilder._buildLegendLayerView(this, legendViews);

            if (legendLayerDefinition._frontLegendLayerViewBuilder != null)
                frontLegendLayer = legendLayerDefinition._frontLegendLayerViewBuilder._buildLegendLayerView(this, legendViews);
        }


        protected override IStyle2 _getStyle()
        {
            // Built once on first use: a transparent fill and the default border are set first,
            // then the general chart style, the plot-area style and the plotAreaStyle option are
            // applied in that order over them.
            if (Style == null)
            {
                Style = StyleBuilder._buildStyle();

                StyleBuilder._applyFill(Style, ChartColor._none());
                StyleBuilder._applyStyle(Style, ChartDefaults._defaultBorderStyle());

                ChartStyleConverter._applyStyleOption(Style, layoutDefinitionSource._getDvConfigOption().style);
                ChartStyleConverter._applyStyleOption(Style, layoutDefinitionSource._plotAreaOption.style);
                ChartStyleConverter._applyStyleOption(Style, layoutDefinitionSource._plotAreaOption.plotAreaStyle);
            }

            return Style;
        }

        public IColorIterator _colorIterator
        {
            get { return colorIterator; }
            private set { colorIterator = value; }
        }

        public IPlotAreaDefinition2 _getDefinition()
        {
            return layoutDefinitionSource;
        }

        public IChartView _getDvView()
        {
            return _owner;
        }

        public List<IPlotView> _getPlotViews()
        {
            List<IPlotView> res = new List<IPlotView>();
            // Flattens the plot views of all layout views into one new list, in layout-view order.
            foreach (var layoutView in _getLayoutViews())
            {
                ArrayExtensions.Append(res, ArrayExtensions.toArray(layoutView._findAllPlotViews()));
            }

            return res;
        }

        public List<ILegendView> _getLegendViews()
        {
            List<ILegendView> legendViews = new List<ILegendView>();

            // Legend views of the back layer come before those of the front layer; a missing layer
            // adds nothing.
            if (backLegendLayer != null) ArrayExtensions.Append(legendViews, ArrayExtensions.toArray(backLegendLayer._getLegendViews()));
            if (frontLegendLayer != null) ArrayExtensions.Append(legendViews, ArrayExtensions.toArray(frontLegendLayer._getLegendViews()));

            return legendViews;
        }

        public void _loadDataSources(IDataSourceCollection a)
        {
            // Only layout views that implement IDataSourceLoader receive the data sources.
            foreach (var layoutView in _getLayoutViews())
            {
                if (layoutView is IDataSourceLoader)
                    (layoutView as IDataSourceLoader)._loadDataSources(a);
            }

            // Overlays and legend layers are built after the data is loaded, so the legend views
            // are made from loaded plots.
            GenerateOverlays();
            BuildLegendLayers();
        }

        public override void _layoutData()
        {
            foreach (var layoutView in _getLayoutViews())
            {
                // Each layout view lays out its data before the legends refresh.
                layoutView._layoutData();
            }

            RefreshLegends();
        }

        private void RefreshLegends()
        {
            var legendViews = _getLegendViews();
            ArrayExtensions.forEach(legendViews, (legendView) => { legendView._refresh(); });
        }

        public override IChartPlot _getPlotAreaView()
        {
            return this;
        }

        public override string Id()
        {
            // ComputeId runs only while the cached value is null.
            if (cachedId == null) cachedId = ComputeId();

            return cachedId;
        }

        public bool _hasSelection()
        {
            // During RenderContent the cached value is returned; otherwise the layout views are
            // checked.
            if (selectionState.HasValue) return HashHelper._toNonNullBoolean(selectionState, false);

            return HasLayoutSelection();
        }

        public override IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {
            IHitTestResult res = null;

            // With no rectangle, or at this z-level when the point lies outside it, the base class
            // handles the hit test.
            var currentEl = _getRectangle();
            if (currentEl == null || _zLevel == b && !currentEl.contains(a))
            {
                return base._hitTest(a, b, c);
            }

            // 1, fixedBoundary
            if (frontLegendLayer != null)
            {
                // The front legend is checked first because it is drawn last.
                res = frontLegendLayer._hitTest(a, b, c);
                if (res != null) return res;
            }

            // 2, floatingBoundary
            foreach (IPlotAreaView layoutView in ArrayExtensions.reverse(ArrayExtensions.slice(_getLayoutViews())))
            {
                // Layout views are checked in reverse drawing order, so the last-drawn view wins;
                // null entries are skipped.
                res = (layoutView != null) ? layoutView._hitTest(a, b, c) : null;
                if (res != null) return res;
            }

            // 3, fixedBoundary
            if (backLegendLayer != null)
            {
                // The back legend is drawn first, so it is checked after the layout views.
                res = backLegendLayer._hitTest(a, b, c);
                if (res != null) return res;
            }

            // At this z-level, a point missed by all children hits the plot area itself.
            if (_zLevel == b)
            {
                res = new ChartPointElement(a, this, this, GrapeCity.DataVisualization.Options.ElementType.PlotArea, null);
                // When a predicate is given, the plot-area element is returned only if the
                // predicate accepts it; otherwise the result is null.
                if (c != null)
                {
                    if (c == null || !c.predicate(res)) return null;
                }

                return res;
            }

            return base._hitTest(a, b, c);
        }

        public override void dispose()
        {
            base.dispose();
            // Legend layers are not layout views, so they are disposed here after the base class.
            if (backLegendLayer != null) backLegendLayer.dispose();
            if (frontLegendLayer != null) frontLegendLayer.dispose();
        }

        public ITrackerModel _queryRelatedShowTrackerModel(double a, double b)
        {
            // Asks each plot of each pane in order and returns the first non-null tracker model;
            // null if none gives one.
            foreach (var plotsPane in plotsPanes)
            {
                foreach (var customPlot in plotsPane.plots)
                {
                    if (!(customPlot is IShowTrackerProvider)) continue;
                    var res = (customPlot as IShowTrackerProvider)._queryRelatedShowTrackerModel(a, b);
                    if (res != null) return res;
                }
            }

            return null;
        }

        public ITooltipModel queryRelatedTooltipViewModel(double a, double b)
        {
            // Returns whatever the first plot implementing IRelatedTooltipProvider gives, even
            // null, without asking later plots.
            foreach (var plotsPane in plotsPanes)
            {
                foreach (var customPlot in plotsPane.plots)
                {
                    if ((customPlot is IRelatedTooltipProvider))
                    {
                        return (customPlot as IRelatedTooltipProvider).queryRelatedTooltipViewModel(a, b);
                    }
                }
            }

            return null;
        }

        public GrapeCity.DataVisualization.Options.ElementType ElementKind
        {
            get { return GrapeCity.DataVisualization.Options.ElementType.PlotArea; }
        }

        public IChartElement3 parent
        {
            get { return _owner; }
        }

        public int row
        {
            get
            {
                // Defaults to row 0 when the option is not set; column works the same way.
                int? a = layoutDefinitionSource._plotAreaOption.row;
                return a == null ? 0 : a.Value;
            }
        }

        public int column
        {
            get
            {
                int? a = layoutDefinitionSource._plotAreaOption.column;
                return a == null ? 0 : a.Value;
            }
        }

        public List<ILegendMarker> legends
        {
            get
            {
                // Legend views that are null, or that ModelResolver cannot turn into a model, are
                // skipped.
                List<ILegendMarker> legendModels = new List<ILegendMarker>();
                foreach (var legendView in _getLegendViews())
                {
                    if (legendView == null) continue;
                    var legendModel = ModelResolver._toLegendModel(legendView);
                    if (legendModel != null)
                    {
                        ArrayExtensions.Append(legendModels, legendModel);
                    }
                }

                return legendModels;
            }
        }

        public List<IPlotsPaneModel> plotsPanes
        {
            get
            {
                List<IPlotsPaneModel> res = new List<IPlotsPaneModel>();
                foreach (var layoutView in _getLayoutViews())
                {
                    // Collects the plots-pane views of every layout view into one list.
                    ArrayExtensions.Append(res, ArrayExtensions.toArray(layoutView._plotsPaneViews()));
                }

                return res;
            }
        }

        public List<IShape> shapes
        {
            get
            {
                List<IShape> res = new List<IShape>();
                var rectangle = _getRectangle();
                // The plot area is reported as one unrotated rectangle centered on its own
                // rectangle.
                ArrayExtensions.Append(res, new RotatedRectangle(rectangle.center.x, rectangle.center.y, rectangle.width, rectangle.height, 0));
                return res;
            }
        }

        public override IInterfaceQueryable queryInterface(string a)
        {
            // These names resolve to this view itself; any other name is passed to the base class.
            if (a == "IDvView" || a == "IPlotAreaView" || a == "IRootDataVisualizationView" ||
                a == "ICustomPlotAreaView" || a == "IPlotAreaViewModel" || a == "PlotArea")
            {
                return this;
            }
            else
            {
                return base.queryInterface(a);
            }
        }
    }
}
