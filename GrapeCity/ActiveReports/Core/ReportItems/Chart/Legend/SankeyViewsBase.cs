/*
 * Provides the shared base for Sankey plot views, along with helpers that order views for drawing,
 * label a flow, and validate numbers. The base keeps three lists: node views, flow views, and
 * every renderable view. Each draw sorts the renderable list with the definition's order comparer
 * and then paints it in that order, while hit testing walks the same list from its end.
 * Conditional formatting rules are built from raw rules, then sent by rule type to node or flow
 * views through the abstract traversal methods, and a final pass runs the after-apply hook on
 * nodes and then flows. The default comparer ranks selected views above unselected ones, then
 * orders by index.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Chains comparers, and the first non-zero result decides. The policy comparer, when present,
    /// therefore outranks the default one, which only breaks its ties.
    /// </summary>
    internal class CompositeVisualViewComparer : IComparer2<IView> {
        public CompositeVisualViewComparer(SankeyPlotDefinition setting) {
            this.internalItemComparers_ = new List<IComparer2<IView>>();
            // The hover policy may supply no comparer, in which case only the default comparer is
            // used.
            IComparer2<IView> comparer = setting._hoverBehaviorPolicy._visualViewOrderComparer;
            if (comparer != null) {
                ArrayExtensions.Append<IComparer2<IView>>(this.internalItemComparers_, new IComparer2<IView>[] { comparer });
            }
            // The default comparer is always appended last, so a pair compares equal only when it
            // also finds them equal.
            ArrayExtensions.Append<IComparer2<IView>>(this.internalItemComparers_, new IComparer2<IView>[] { new DefaultVisualViewComparer() });
        }

        private readonly List<IComparer2<IView>> internalItemComparers_;

        /// <summary>
        /// Example: the policy returns 0 and the default returns -3, so the result is -3. If the
        /// policy returns 2, the default is never called.
        /// </summary>
        public double _compare(IView viewA, IView viewB) {
            foreach (var comparer in this.internalItemComparers_) {
                double result = comparer._compare(viewA, viewB);
                if (result != 0) {
                    return result;
                }
            }
            return 0;
        }
    }

    /// <summary>
    /// Compares selection state first, and compares indices only when both views share the same
    /// selection state.
    /// </summary>
    internal class DefaultVisualViewComparer : IComparer2<IView> {
        public double _compare(IView viewA, IView viewB) {
            int result = __IsSelected(viewA, viewB);
            if (result != 0) {
                return result;
            }

            result = __IndexCompare(viewA, viewB);
            return result;
        }

        /// <summary>
        /// Returns 1 when only A is selected, -1 when only B is selected, and 0 when both or
        /// neither are selected.
        /// </summary>
        private int __IsSelected(IView viewA, IView viewB) {
            if (__isSelected(viewA)) {
                return !__isSelected(viewB) ? 1 : 0;
            }
            if (!__isSelected(viewB)) {
                return 0;
            }
            return -1;
        }

        /// <summary>
        /// Two nodes, or two flows that also implement IPointView2, compare by index difference.
        /// Example: node 2 against node 5 gives -3. Any other pair gives 1 when A is a node and -1
        /// otherwise.
        /// </summary>
        private int __IndexCompare(IView viewA, IView viewB) {
            if ((object)viewA is SankeyNodeView && (object)viewB is SankeyNodeView) {
                return ((object)viewA as SankeyNodeView)._getIndex() - ((object)viewB as SankeyNodeView)._getIndex();
            }
            if ((object)viewA is IPointView2 && (object)viewA is SankeyFlowView && (object)viewB is IPointView2 && (object)viewB is SankeyFlowView) {
                return ((object)viewA as SankeyFlowView)._getIndex() - ((object)viewB as SankeyFlowView)._getIndex();
            }
            if ((object)viewA is SankeyNodeView) {
                return 1;
            }
            return -1;
        }

        /// <summary>
        /// A view that does not implement ISelectionView counts as unselected.
        /// </summary>
        private bool __isSelected(IView view) {
            if ((object)view is ISelectionView) {
                return ((object)view as ISelectionView)._isSelected();
            }
            return false;
        }
    }

    /// <summary>
    /// Label value for a flow that joins the source text and the target text with a separator
    /// looked up from resource strings.
    /// </summary>
    internal class FlowLinkLabel :
        ValueBase,
        IFlowLinkLabel,
        IStringifiable,
        IInterfaceQueryable
    {
        public FlowLinkLabel(
            ChartValue source,
            ChartValue target,
            IValueFormatter tickMarkDefinition) {
                this.source_ = source;
                this.target_ = target;
                this.tickMarkDefinition_ = tickMarkDefinition;
            }

        /// <summary>
        /// Returns a new label with the same endpoints but no formatter, so its _toString takes the
        /// unformatted branch.
        /// </summary>
        public IFlowLinkLabel value {
            get {
                return new FlowLinkLabel(this.source_, this.target_, null);
            }
        }

        public ChartValue source {
            get {
                return this.source_;
            }
        }

        public ChartValue target {
            get {
                return this.target_;
            }
        }

        /// <summary>
        /// With a formatter and no explicit format, the default format is picked from the source's
        /// kind, marker or date. For any other kind the format stays null. Both endpoints are
        /// formatted with this one format.
        /// </summary>
        public override string _toString(
            string format1 = null,
            string measurementUnitStr = null) {
                if (this.tickMarkDefinition_ != null) {
                    if (format1 == null) {
                        if (ValueConverter2.IsMarkerType(this.source_)) {
                            format1 = this.tickMarkDefinition_.defaultFormat(
                                (DataType)EmbeddedArrays.GetInt(14), new bool?(false));
                        } else if (ValueConverter2.IsDateValue(this.source_)) {
                            format1 = this.tickMarkDefinition_.defaultFormat(
                                (DataType)EmbeddedArrays.GetInt(24), new bool?(false));
                        }
                    }
                    return string.Concat(
                        this.tickMarkDefinition_.format(format1, this.source_, measurementUnitStr),
                        ResourceStrings.LookupString("", 59273),
                        this.tickMarkDefinition_.format(format1, this.target_, measurementUnitStr));
                }
                // Without a formatter, a null endpoint becomes empty text, so the separator is
                // present even when both endpoints are null.
                return "" + (
                    this.source_ != null ?
                        this.source_.toString() :
                        ""
                ) + ResourceStrings.LookupString("", 59273) +
                (
                    this.target_ != null ?
                        this.target_.toString() :
                        ""
                );
            }

        private readonly ChartValue source_;
        private readonly ChartValue target_;
        private readonly IValueFormatter tickMarkDefinition_;
    }

    /// <summary>
    /// Null input passes through as null. NaN reports a validation error. A negative value is
    /// replaced by its absolute value.
    /// </summary>
    internal class NonNegativeNumberValidator :
            ValidatorBase<double?> {
        public NonNegativeNumberValidator(
            bool canBeNegative) : base(canBeNegative) {
            }

        public override double? validate(
            double? value,
            string propName,
            object thisObj) {
                if (!value.HasValue) {
                    return default(double?);
                }
                if (NumberUtil.isNaN(value)) {
                    this.ThrowValidationError<double?>(
                        value, propName, thisObj,
                        (ErrorCode)EmbeddedArrays.GetInt(17),
                        new object[] { value });
                    // This fallback is returned only if ThrowValidationError returns instead of
                    // throwing.
                    return new double?((double)EmbeddedArrays.GetInt(60));
                }
                double result = value.Value;
                // Example: -4 becomes 4. Zero and positive values are returned unchanged.
                if (result < 0) {
                    result = MathHelper.abs(new double?(result));
                }
                return new double?(result);
            }
    }

    /// <summary>
    /// Generic base for Sankey plot views that holds node, flow and renderable view lists and
    /// implements drawing, hit testing, selection, and conditional formatting over them.
    /// </summary>
    internal abstract class SankeyViewsBase<TArgs, TDefinition, TNodeView, TFlowView> :
            PlotView<TArgs, TDefinition, ISankeyOptions>,
            IPlotView,
            IView,
            IInterfaceQueryable,
            IRenderable,
            IHitTestable,
            IChartElement3,
            IChartElement2,
            ICoordinateSystemLayout,
            IIdentifiableView,
            ISelectableView,
            IPlotDefinitionProvider,
            ILabelTraversal,
            IAnnotatable,
            IAnnotationTarget,
            IAnnotationHost,
            IDataCollection,
            SankeyPlotView,
            ISankeyViewSource,
            IPlotModel
        where TArgs : ICoordinateSystemHostView
        where TDefinition : SankeyPlotDefinition
        where TNodeView : SankeyNodeView
        where TFlowView : SankeyFlowView
        {
        /// <summary>
        /// All three lists start empty, and the style builder is created with a null argument.
        /// </summary>
        public SankeyViewsBase(
                TArgs args,
                TDefinition definition,
                ISankeyOptions coordSysInfo
            ) : base(args, definition, coordSysInfo) {
                _visualViews = new List<IRenderable>();
                _flowViews = new List<TFlowView>();
                _nodeViews = new List<TNodeView>();
                viewHost = new SankeyNodeStyleBuilder(null);
            }

        public abstract SankeyPlotDefinition _getSankeyPlotDefinition();

        /// <summary>
        /// Visits node views with a context. Every call in this class passes a null context.
        /// </summary>
        public abstract void _traverseNodeView<TContext>(
            Handler2<SankeyNodeView, TContext> operator1,
            TContext context) where TContext : IHitItem;

        /// <summary>
        /// Visits flow views in the same way as node views, again with a null context from this
        /// class.
        /// </summary>
        public abstract void _traverseFlowView<TContext>(
            Handler2<SankeyFlowView, TContext> operator1,
            TContext context) where TContext : IHitItem;

        protected readonly ElementOptions viewHost;

        /// <summary>
        /// The setter is private, so only the constructor assigns the list. Its contents can still
        /// be changed through the getter.
        /// </summary>
        public List<TFlowView> _flowViews {
            get {
                return flowViews;
            }
            private set {
                flowViews = value;
            }
        }
        public List<TNodeView> _nodeViews {
            get {
                return nodeViews;
            }
            private set {
                nodeViews = value;
            }
        }
        public List<IRenderable> _visualViews {
            get {
                return visualViews;
            }
            private set {
                visualViews = value;
            }
        }
        private List<TFlowView> flowViews;
        private List<TNodeView> nodeViews;
        private List<IRenderable> visualViews;

        /// <summary>
        /// Rules of one type go only to node views, and rules of two other types go only to flow
        /// views. Any other type is ignored here.
        /// </summary>
        protected override void _applyConditionFormattingRule(IConditionalFormattingRule rule) {
            if (rule._option.type == ResourceStrings.LookupString("", 58800)) {
                this._traverseNodeView<IHitItem>((view, context) => view._applyConditionFormattingRule(rule), null);
                return;
            }
            if (rule._option.type == ResourceStrings.LookupString("", 58393) ||
                rule._option.type == ResourceStrings.LookupString("", 60266)) {
                this._traverseFlowView<IHitItem>((view, context) => view._applyConditionFormattingRule(rule), null);
            }
        }

        /// <summary>
        /// Runs the after-apply hook on every node view first, then on every flow view.
        /// </summary>
        protected override void _afterApplyConditionFormattingRules() {
            this._traverseNodeView<IHitItem>((view, context) => view._afterApplyConditionFormattingRules(), null);
            this._traverseFlowView<IHitItem>((view, context) => view._afterApplyConditionFormattingRules(), null);
        }

        /// <summary>
        /// A null or empty input yields a new empty list.
        /// </summary>
        protected override List<IConditionalFormattingRule> BuildConditionalFormattingRules(List<IRule> a) {
            if (a == null || a.Count == 0) {
                return new List<IConditionalFormattingRule>();
            }
            List<IConditionalFormattingRule> b = new List<IConditionalFormattingRule>();
            // Null rules are skipped. Each remaining rule is first offered to the built-in
            // builders. If none of them builds it, two types become NodeElementSelector, one type
            // becomes ElementSelector, and all others are dropped. Output keeps the input order.
            foreach (IRule d in a) {
                if (d != null) {
                    IConditionalFormattingRule e = ConditionalFormattingRuleBuilders._defaultBuildInConditionalFormattingRuleBuilders()._conditionalFormattingRule(d, _definition._plotConfigOption.plugins, _definition._pluginCollection);
                    if (e != null) {
                        ArrayExtensions.Append<IConditionalFormattingRule>(b, new IConditionalFormattingRule[] { e });
                    } else {
                        if (d.type == ResourceStrings.LookupString("", 58095) ||
                            d.type == ResourceStrings.LookupString("", 57734)) {
                            ArrayExtensions.Append<IConditionalFormattingRule>(b,
                                new IConditionalFormattingRule[] { new NodeElementSelector(d, _definition._plotConfigOption.plugins, _definition._pluginCollection) });
                            continue;
                        } else if (d.type == ResourceStrings.LookupString("", 62161)) {
                            ArrayExtensions.Append<IConditionalFormattingRule>(b,
                                new IConditionalFormattingRule[] { new ElementSelector(d, _definition._plotConfigOption.plugins, _definition._pluginCollection) });
                        }
                    }
                }
            }
            return b;
        }

        /// <summary>
        /// Answers only for this view's own z level. Views are tested from the end of the list, so
        /// the last-painted view, which sits on top, wins, and the first non-null result is
        /// returned.
        /// </summary>
        public override IHitTestResult _hitTest(
            IPoint2 a, int b, IPredicate<IHitTestResult> c) {
            if (_zLevel != b) {
                return null;
            }
            for (int i = _visualViews.Count - 1; i >= 0; i -= 1) {
                IHitTestResult hitTestResult = ArrayExtensions.Get<IRenderable>(_visualViews, i)._hitTest(a, b, c);
                if (hitTestResult != null) {
                    return hitTestResult;
                }
            }
            return null;
        }

        /// <summary>
        /// Data-point tooltips for the plot come from the definition's flow tooltip option.
        /// </summary>
        public override TooltipOption _dataPointTooltipOption() {
            return _getSankeyPlotDefinition()._getFlowTooltipOption();
        }

        /// <summary>
        /// Collects views that are both selected and visible, listing nodes before flows.
        /// </summary>
        public override List<IAdornerView> _getAdornerSelectingViews() {
            List<IAdornerView> models = new List<IAdornerView>();
            foreach (TNodeView view in _nodeViews) {
                if (view._isSelected() && view._isVisible())
                    ArrayExtensions.Append<IAdornerView>(models, new IAdornerView[] { (IAdornerView)view });
            }
            foreach (TFlowView view in _flowViews) {
                if (view._isSelected() && view._isVisible())
                    ArrayExtensions.Append<IAdornerView>(models, new IAdornerView[] { (IAdornerView)view });
            }
            return models;
        }

        /// <summary>
        /// When the rules carry exactly the node text option object, an overlapping setting of 0 is
        /// changed to 1 before the base builds the container. This change is made on the shared
        /// option object itself.
        /// </summary>
        protected override ILabelContainerView BuildLabelContainer(IDataLabelDefinition rules) {
                DataLabelModel nodeLabelOption = _definition._getNodeTextOption();
                if (nodeLabelOption != null && (object)nodeLabelOption == (object)rules._getDataLabelOption()) {
                    if ((int)nodeLabelOption.overlappingLabels == 0) {
                        nodeLabelOption.overlappingLabels = (OverlappingLabels)1;
                    }
                }
                return base.BuildLabelContainer(rules);
            }

        public override void Draw(
            IChartRenderer graphics,
            IRenderContext zoomInfo) {
            // Sorts the list in place on every draw, so its order after sorting is the paint
            // order, and later entries paint over earlier ones.
            ArrayExtensions.SortWith<IRenderable>(_visualViews, new Func<IRenderable, IRenderable, double>((a, b) => _getSankeyPlotDefinition()._visualViewOrderComparer._compare(a, b)));
            foreach (var view in _visualViews) {
                view._render(graphics, zoomInfo);
            }
        }

        /// <summary>
        /// Only node selection counts here, so a selected flow alone does not report a selection.
        /// </summary>
        public override bool _hasSelection() {
            foreach (var view in _nodeViews) {
                if (view._isSelected()) {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Only flow views are exposed as point views. Node views are not included.
        /// </summary>
        public override List<IPointView2> _getPointViews() {
            return ArrayExtensions.asArray<IPointView2>(_flowViews);
        }

        /// <summary>
        /// Builds a new model list from the node views on each read.
        /// </summary>
        public List<ISankeyNodeModel> nodes {
            get {
                return ArrayExtensions.Map<ISankeyNodeModel, TNodeView>(_nodeViews, view => view._toSankeyNodeModel());
            }
        }

        /// <summary>
        /// Builds a new model list from the flow views on each read.
        /// </summary>
        public List<ISankeyFlowModel> flows {
            get {
                return ArrayExtensions.Map<ISankeyFlowModel, TFlowView>(_flowViews, view => view._toSankeyFlowModel());
            }
        }
    }
}
