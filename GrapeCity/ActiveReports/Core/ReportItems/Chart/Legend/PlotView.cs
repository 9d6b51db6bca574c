/*
 * Holds the shared state and behaviour of a chart plot view: its definition, data source, cached
 * overlay and data-label container views, conditional-formatting rules and selection styles. The
 * constructor stores the definition first, because the rules are built from it right away.
 * `_layoutData` runs the layout steps in order: point layouts, then coordinate-system attachment,
 * then a hook for subclasses, then formatting and additions. Overlay, label-container, addition,
 * data-label, selection-style and id values are built on first use and cached on the instance.
 * Subclasses supply the point views, selection state and drawing, and can override layout, hit
 * testing and rule handling.
 */
using System;
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.Data.CalculationEngine;
using System.Linq;
using GrapeCity.ActiveReports.Core.Data.ExpressionV3;
using GrapeCity.ActiveReports.Core.Data.CalculationEngine.Conditional;
using GrapeCity.ActiveReports.Core.Rdl.Chart;
using GrapeCity.DataVisualization.LayeredApi;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Core.Implements.Base.Color;
using GrapeCity.DataVisualization.Collections;
using GrapeCity.DataVisualization.Chart.CoordinateSystem.Convert;
using GrapeCity.DataVisualization.Core.Implements.Base.Style;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Ports.Base;
using GrapeCity.Core.DynamicTypes;
using GrapeCity.DataVisualization.Core.Implements.Base.Base.VisualObject.Layout;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    abstract internal class PlotView<T0, T1, T2> : ChartElementBase2<T0>, IView, IInterfaceQueryable, IDefinitionProvider<T1>, IPlotView, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, IPlotModel, IDrawable, IHitTestable3 where T0 : ICoordinateSystemHostView where T1 : IPlotDefinition where T2 : IPlotData
    {
        /// <summary>
        /// Stays this read-only rectangle until `LayoutCore` calls `SetBounds` during layout.
        /// </summary>
        private IRectangle bounds = RectangleValue.ReadOnlyRect;
        private List<IOverlayItemView> overlayViews;
        private List<ILabelContainerView> labelContainerViews;
        /// <summary>
        /// Set once the point-level data-label search has run, so a null result is cached too and
        /// the search is not repeated.
        /// </summary>
        private bool dataLabelDefinitionResolved = false;
        private IDataLabelDefinition pointDataLabelDefinition;
        private List<IPlotAddition> additionViews;

        private string id;
        private SelectionStyleOption selectedStyleOption;
        private SelectionStyleOption unselectedStyleOption;
        private readonly List<IConditionalFormattingRule> conditionalFormattingRules;
        private T1 definition;
        /// <summary>
        /// Collects drawables that `DrawCore` flushes after the base draw; the constructor seeds it
        /// with this view.
        /// </summary>
        protected DrawableCollection pointPainter;
        protected readonly T2 dataSource;
        private IColorIterator colorIterator;
        abstract public List<IPointView2> _getPointViews();
        abstract public bool _hasSelection();
        public abstract void Draw(IChartRenderer a, IRenderContext b);
        public T1 _getDefinition()
        {
            return _definition;
        }
        /// <summary>
        /// `_definition` must be assigned before `BuildConditionalFormattingRules` runs, because
        /// that method reads the definition's plugins. It is virtual, so a subclass override runs
        /// before the subclass constructor body.
        /// </summary>
        public PlotView(T0 a, T1 b, T2 c) : base(a)
        {
            _definition = b;
            dataSource = c;
            conditionalFormattingRules = BuildConditionalFormattingRules(b._plotConfigOption.rules);
            _colorIterator = b._getColorIterator();
            pointPainter = new DrawableCollection(new IDrawable[] { this });
        }
        /// <summary>
        /// Builds a key from the plot's data model type and its position among the host's plot
        /// views, then hashes it. For example, type "X" at index 2 hashes the string "hashX2", so
        /// two plots of the same type still get different keys.
        /// </summary>
        virtual protected string ComputeViewKey()
        {
            var plotIdx = ConvertHelper.toString(_getLayoutView()._findAllPlotViews().indexOf<IPlotView>(this));
            var dataModelType = _getPlotDefinition()._getDataModelType() + plotIdx;
            return HashHelper._hashCode("hash" + dataModelType);
        }
        /// <summary>
        /// Only rules of type "dataPoint" are passed on to the point views here. Other rule types
        /// are ignored unless a subclass overrides this method.
        /// </summary>
        virtual protected void _applyConditionFormattingRule(IConditionalFormattingRule a)
        {
            if (a._option.type == "dataPoint")
            {
                _traversePointView<IHitItem>((b, c) => { b._applyConditionFormattingRule(a); }, null);
            }
        }
        /// <summary>
        /// Called once after all rules have been applied, so each point view can finish its
        /// formatting.
        /// </summary>
        virtual protected void _afterApplyConditionFormattingRules()
        {
            _traversePointView<IHitItem>((a, b) => { a._afterApplyConditionFormattingRules(); }, null);
        }
        public IRectangle _rectangle()
        {
            return bounds;
        }
        protected void SetBounds(IRectangle a)
        {
            bounds = a;
        }
        public void _layout(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            LayoutCore(a, b, c);
        }
        public IChartPlot _plotAreaView()
        {
            return _getLayoutView()._getPlotAreaView();
        }
        public IPlotListView _plotListView()
        {
            return _getLayoutView()._coordinateSystemView(_definition.coordinateSystemDefinition)._getPlotListView();
        }
        /// <summary>
        /// Keeps the point views whose `_isFiltered()` is false, in the order `_getPointViews`
        /// returns them.
        /// </summary>
        public List<IPointView2> _filterPointViews()
        {
            return _getPointViews().filter(a => a._isFiltered() == false);
        }
        /// <summary>
        /// Returns the unfiltered point views that are both selected and visible; these are the
        /// ones the adorner layer draws as selected.
        /// </summary>
        virtual public List<IAdornerView> _getAdornerSelectingViews()
        {
            var a = new List<IAdornerView>();
            foreach (var b in _filterPointViews())
            {
                if (b._isSelected() && b._isVisible())
                {
                    a.Append(new IAdornerView[] { b });
                }
            }
            return a;
        }
        /// <summary>
        /// Returns the first non-null tooltip whose scope is null, "dataPoint" or "plot". For
        /// example, in the list [null, scope "overlay", scope null] the third entry is returned.
        /// Returns null when no entry qualifies.
        /// </summary>
        virtual public TooltipOption _dataPointTooltipOption()
        {
            var a = _definition._plotConfigOption.tooltip;

            if (a == null || a.Count == 0)
            {
                return null;
            }
            foreach (var b in a)
            {
                if (b == null)
                {
                    continue;
                }
                if (b.scope != null && b.scope != "dataPoint" && b.scope != "plot")
                {
                    continue;
                }
                return b;
            }
            return null;
        }
        override protected string GetGroupName()
        {
            return "draw-element-droppable";
        }
        virtual protected void _attachCoordinateSystem(List<IAxis2> a) { }
        /// <summary>
        /// The order of these steps matters: point layout lists lay out their data first, then the
        /// axes are attached, then the subclass hook runs, and formatting and additions come last,
        /// so they see laid-out data.
        /// </summary>
        virtual public void _layoutData()
        {

            _traversePointView<IHitItem>((a, b) => { if (a._pointLayoutListView() != null) { a._pointLayoutListView()._layoutData(); } }, null);
            _attachCoordinateSystem(_definition._axisOptions);
            OnPrepareLayoutData();
            ApplyFormattingAndAdditions();
        }
        virtual protected void OnPrepareLayoutData() { }
        /// <summary>
        /// Conditional rules are applied before the additions (overlays, then label containers)
        /// read the data with `useData`.
        /// </summary>
        virtual protected void ApplyFormattingAndAdditions()
        {
            _applyConditionFormattingRules();
            _traverseAdditionView<IHitItem>((a, b) => { a.useData(); }, null);
        }

        virtual public IRenderableList _getDataLabelsRender() { return new RenderableList(); }
        virtual protected void LayoutCore(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            SetBounds(b);
        }
        override protected void DrawCore(IChartRenderer a, IRenderContext b)
        {
            base.DrawCore(a, b);
            pointPainter._flush(a, b);
        }

        /// <summary>
        /// The expression is compiled once with the plot's plugin collection and then tested
        /// against every point view. Matches are returned in traversal order. The context passed is
        /// null, so the traversal never cancels.
        /// </summary>
        virtual public List<IPointView2> _query(string a)
        {
            var b = new List<IPointView2>();
            var c = _definition._pluginCollection;
            var d = new ExpressionEvaluator2(a, c);
            _traversePointView<IHitItem>((e, f) => { if (d.evaluate(e)) { b.Append(new IPointView2[] { e }); } }, null);
            return b;
        }

        /// <summary>
        /// Each non-null rule is first offered to the built-in builders. If none of them returns a
        /// rule, "dataPoint" rules become a `ChartRuleBuilder` and "dataLabel" rules become a
        /// `PlotRuleBuilder`. Null entries and rules of any other type are dropped. A null or empty
        /// input gives an empty list.
        /// </summary>
        virtual protected List<IConditionalFormattingRule> BuildConditionalFormattingRules(List<IRule> a)
        {
            if (a == null || a.Count == 0)
            {
                return new List<IConditionalFormattingRule>();
            }
            var b = new List<IConditionalFormattingRule>();
            foreach (var c in a)
            {
                if (c != null)
                {
                    // 1. build-in
                    var d = ConditionalFormattingRuleBuilders._defaultBuildInConditionalFormattingRuleBuilders()._conditionalFormattingRule(c, _definition._plotConfigOption.plugins, _definition._pluginCollection);
                    if (d != null)
                    {
                        b.Append(new IConditionalFormattingRule[] { d });
                        continue;
                    }
                    // 2. custom
                    if (c.type == "dataPoint")
                    {
                        b.Append(new IConditionalFormattingRule[] { new ChartRuleBuilder(c, _definition._plotConfigOption.plugins, _definition._pluginCollection) });
                        continue;
                    }
                    if (c.type == "dataLabel")
                    {
                        b.Append(new IConditionalFormattingRule[] { new PlotRuleBuilder(c, _definition._plotConfigOption.plugins, _definition._pluginCollection) });
                        continue;
                    }
                }
            }
            return b;
        }

        public void _generateOverlays()
        {
            foreach (var a in _getOverlayViews())
            {
                a._buildOverlayItemViews();
            }
        }

        /// <summary>
        /// Built once and cached: overlays come first and label containers second, which is the
        /// order `_traverseAdditionView` visits them.
        /// </summary>
        List<IPlotAddition> GetAdditionViews()
        {
            if (additionViews == null)
            {
                additionViews = new List<IPlotAddition>();
                additionViews.Append(_getOverlayViews().toArray());
                additionViews.Append(GetLabelContainerViews().toArray());
            }
            return additionViews;
        }
        /// <summary>
        /// Built once from the definition's overlay definitions. Null definitions, and definitions
        /// that build a null view, are skipped. Later calls return the same list.
        /// </summary>
        public List<IOverlayItemView> _getOverlayViews()
        {
            if (overlayViews == null)
            {
                overlayViews = new List<IOverlayItemView>();
                foreach (var a in _definition._overlayDefinitions())
                {
                    var b = BuildOverlayView(a);
                    if (b != null)
                    {
                        overlayViews.Append(new IOverlayItemView[] { b });
                    }
                }
            }
            return overlayViews;
        }
        /// <summary>
        /// Built once from the definition's data-label definitions, skipping null definitions and
        /// null views, in the same way as the overlay list.
        /// </summary>
        private List<ILabelContainerView> GetLabelContainerViews()
        {
            if (labelContainerViews == null)
            {
                labelContainerViews = new List<ILabelContainerView>();
                foreach (var a in _definition._dataLabelDefinitions())
                {
                    var b = BuildLabelContainer(a);
                    if (b != null)
                    {
                        labelContainerViews.Append(new ILabelContainerView[] { b });
                    }
                }
            }
            return labelContainerViews;
        }

        virtual protected ILabelContainerView BuildLabelContainer(IDataLabelDefinition a)
        {
            if (a != null)
            {
                return a._buildLabelContainerView(this);
            }
            return null;
        }

        private IOverlayItemView BuildOverlayView(IOverlayDefinition a)
        {
            if (a != null)
            {
                return a._buildOverlayView(this);
            }
            return null;
        }

        public T1 _definition
        {
            get
            {
                return definition;
            }
            private set
            {
                definition = value;
            }
        }

        public GrapeCity.DataVisualization.Options.ElementType ElementKind
        {
            get
            {
                return ElementType.Plot;
            }
        }

        /// <summary>
        /// Looks up the view model that corresponds to the owning view.
        /// </summary>
        public IChartElement3 parent
        {
            get
            {
                return ChartDefaults._findViewModel((IView)_owner);
            }

        }

        public IExtendedDataRow PlotData
        {
            get
            {
                return DataModelConverter._toPlotDataModel(this.dataSource);
            }
        }

        /// <summary>
        /// Point views that do not implement `IPointModel` are left out rather than returned as
        /// nulls.
        /// </summary>
        public List<IPointModel> points
        {
            get
            {
                return _getPointViews().Map(a => a as IPointModel).filter(a => a != null);
            }
        }
        [Obsolete("The \"items\" has been deprecated.")]
        public List<object> items
        {
            get
            {
                return dataSource._dataSlices._getItems();
            }
        }

        public PlotConfig3 option
        {
            get
            {
                return _definition._plotOption;
            }
        }

        public List<IOverlayOptionModel> overlays
        {
            get
            {
                return _getOverlayViews().Map(a => OverlayCasts._toOverlayModel(a)).filter(a => a != null);
            }
        }

        public string TypeName
        {
            get
            {
                return _definition._getType();
            }
        }

        public IColorIterator _colorIterator
        {
            get
            {
                return colorIterator;
            }
            private set
            {
                colorIterator = value;
            }
        }



        public IPlotDefinition _getPlotDefinition()
        {
            return _definition;
        }

        /// <summary>
        /// Picks the first data-label definition whose scope is not "plot" or "overlay". A null
        /// scope, "dataPoint" or any other value qualifies. The result, including null, is cached
        /// by the resolved flag.
        /// </summary>
        public IDataLabelDefinition _getDataLabelDefinitionForPointView()
        {
            if (dataLabelDefinitionResolved == false)
            {
                dataLabelDefinitionResolved = true;
                var a = _definition;
                foreach (var b in a._dataLabelDefinitions())
                {
                    var c = b._getDataLabelOption().scope;
                    if (c != null && c != "dataPoint" && (c == "plot" || c == "overlay"))
                    {
                        continue;
                    }
                    pointDataLabelDefinition = b;
                    break;
                }
            }
            return pointDataLabelDefinition;
        }

        public ILabelTemplate _getDataLabelOptionForPointView()
        {
            var a = _getDataLabelDefinitionForPointView();
            if (a != null)
            {
                return a._getDataLabelOption();
            }
            return null;
        }
        /// <summary>
        /// Assumes the owner is a coordinate-system host view; the cast throws if it is not.
        /// </summary>
        public ICoordinateSystemHostView _getLayoutView()
        {
            return (ICoordinateSystemHostView)_owner;
        }

        /// <summary>
        /// The cancel flag is checked before each item, so a context that is already cancelled
        /// visits nothing. A null context never cancels, and every point view is visited.
        /// </summary>
        public virtual void _traversePointView<TContext>(Handler2<IPointView2, TContext> a, TContext b) where TContext : IHitItem
        {

            foreach (var c in _getPointViews())
            {
                if (object.Equals(b, null) == false && b._cancel)
                {
                    break;
                }
                a(c, b);
            }
        }
        public void _traverseAdditionView<TContext>(Handler2<IPlotAddition, TContext> a, TContext b) where TContext : IHitItem
        {
            foreach (var c in GetAdditionViews())
            {
                if (object.Equals(b, null) == false && b._cancel)
                {
                    break;
                }
                a(c, b);
            }
        }
        public void _traverseOverlayView<TContext>(Handler2<IOverlayItemView, TContext> a, TContext b) where TContext : IHitItem
        {
            foreach (var c in _getOverlayViews())
            {
                if (object.Equals(b, null) == false && b._cancel)
                {
                    break;
                }
                a(c, b);
            }
        }
        public void _traverseDataLabelContainerView<TContext>(Handler2<ILabelContainerView, TContext> a, TContext b) where TContext : IHitItem
        {
            foreach (var c in GetLabelContainerViews())
            {
                if (object.Equals(b, null) == false && b._cancel)
                {
                    break;
                }
                a(c, b);
            }
        }


        /// <summary>
        /// Label containers are walked first and overlays second. Cancellation is checked after
        /// each container or overlay, and a cancel during the containers returns without visiting
        /// any overlay. Overlays that do not implement `ILabelTraversal` are skipped.
        /// </summary>
        virtual public void _traverseLabelView<TContext>(Handler2<ITextLabelView, TContext> a, TContext b) where TContext : IHitItem
        {
            foreach (ILabelTraversal c in GetLabelContainerViews())
            {
                c._traverseLabelView<TContext>(a, b);
                if (object.Equals(b, null) == false && b._cancel)
                {
                    return;
                }
            }
            foreach (var d in _getOverlayViews())
            {
                if (d is ILabelTraversal)
                {
                    (d as ILabelTraversal)._traverseLabelView<TContext>(a, b);
                    if (object.Equals(b, null) == false && b._cancel)
                    {
                        break;
                    }

                }

            }
        }

        /// <summary>
        /// Rules are applied in the order they were built. The after-hook then runs once, even when
        /// there are no rules.
        /// </summary>
        public void _applyConditionFormattingRules()
        {
            foreach (var a in conditionalFormattingRules)
            {
                _applyConditionFormattingRule(a);
            }
            _afterApplyConditionFormattingRules();
        }
        public ICoordinateSystemView _coordinateSystemView()
        {
            return _plotListView()._getCoordinateSystemView();
        }


        public IMarkerStyle _getDataPointStyleOption()
        {
            return _definition._plotConfigOption.style;
        }
        /// <summary>
        /// Resolved on first call and cached. A null result is not cached, so it is resolved again
        /// on the next call.
        /// </summary>
        public SelectionStyleOption _getSelectedStyleOption()
        {
            if (selectedStyleOption == null)
            {
                selectedStyleOption = ResolveSelectedStyle();
            }
            return selectedStyleOption;
        }
        /// <summary>
        /// When both the chart-level and the plot-level selected styles exist, they are merged into
        /// a new `AdornersOptions`, chart-level first and plot-level second. Otherwise whichever
        /// one exists is returned as is, or null when neither does.
        /// </summary>
        protected SelectionStyleOption ResolveSelectedStyle()
        {
            var a = _getLayoutView()._getPlotAreaView()._getDvView()._getSelectedStyleOption();
            var b = _definition._plotConfigOption.selectedStyle;
            if (a != null && b != null)
            {
                var c = new AdornersOptions(null, null);
                StyleOptionMerger._mergeSelectionStyleOption(c, a);
                StyleOptionMerger._mergeSelectionStyleOption(c, b);
                return c;
            }
            if (a != null)
            {
                return a;
            }
            if (b != null)
            {
                return b;
            }
            return null;
        }

        public SelectionStyleOption _getUnselectedStyleOption()
        {
            if (unselectedStyleOption == null)
            {
                unselectedStyleOption = ResolveUnselectedStyle();
            }
            return unselectedStyleOption;
        }
        /// <summary>
        /// Follows the same merge and fallback rules as `ResolveSelectedStyle`, but uses the
        /// unselected style options.
        /// </summary>
        protected SelectionStyleOption ResolveUnselectedStyle()
        {
            var a = _getLayoutView()._getPlotAreaView()._getDvView()._getUnselectedStyleOption();
            var b = _definition._plotConfigOption.unselectedStyle;
            if (a != null && b != null)
            {
                var c = new AdornersOptions(null, null);
                StyleOptionMerger._mergeSelectionStyleOption(c, a);
                StyleOptionMerger._mergeSelectionStyleOption(c, b);
                return c;
            }
            if (a != null)
            {
                return a;
            }
            if (b != null)
            {
                return b;
            }
            return null;
        }
        public IMarkerStyle _getHoverStyleOption()
        {
            return _definition._plotConfigOption.hoverStyle;
        }
        /// <summary>
        /// The base plot reports no hit; subclasses override this method to hit-test their own
        /// points.
        /// </summary>
        virtual public IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {
            return null;
        }
        /// <summary>
        /// Answers with this view for these four interface keys; any other key goes to the base
        /// class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string a)
        {
            if (a == "cov" || a == "dur" || a == "bst" || a == "bug")
            {
                return this;
            }
            return base.queryInterface(a);
        }
        /// <summary>
        /// Combines the layout view's id with this plot's key on first call, then returns the
        /// cached value.
        /// </summary>
        public string Id()
        {
            if (id == null)
            {
                id = _getLayoutView().Id() + ComputeViewKey();
            }
            return id;
        }

        public bool _cutOff()
        {
            return false;
        }
        public bool _contains(double a, double b)
        {
            return false;
        }

    }
}
