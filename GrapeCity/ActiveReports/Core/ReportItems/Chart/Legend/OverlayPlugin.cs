/*
 * Builds the annotation overlay views for cartesian chart plots, plus the plugin that turns
 * bar-plot options into overlay definitions. OverlayPlugin makes a BarOverlayDefinition, which
 * builds a ConnectorOverlayView only for category bar plots. Group overlays first look for an
 * existing annotation group with the same group name and coordinate (or point), so that a new text
 * item joins that group instead of starting a new one. Range overlays add one segment per group
 * view, taking its end points from the option's start and End expressions. A segment's end points
 * can be replaced at read time by rule values, so every getter re-resolves them instead of
 * caching.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    /// <summary>
    /// Overlay placed at plot coordinates that can join text annotations into named groups across
    /// every overlay of the plot that implements the same grouped interfaces.
    /// </summary>
    internal class GroupOverlayView<TPlot, TOption, TDefinition> : GroupOverlayBase<TPlot, TOption, TDefinition>, AnnotationOverlayHost, IAnnotationOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, IOverlayView, IGroupedAnnotationView where TPlot : CartesianPlotView3 where TOption : IAnnotationOptions where TDefinition : IOverlayDefinition, IDataSource<TOption>
    {
        public GroupOverlayView(TPlot plotView, TDefinition definition, IExpression expression) : base(plotView, definition, expression) { }

        /// <summary>
        /// Reads the group name from the current option on each call, so it follows option changes;
        /// it may be null.
        /// </summary>
        public string _getGroupName() {
            return _getOption().groupName;
        }

        /// <summary>
        /// Binds the coordinate to the item only when CreateItem returns one, so a null result is
        /// passed through unbound.
        /// </summary>
        protected override IPointContainerView CreateOverlayItem(IPoint coordinate, GroupView group) {
            IPointContainerView item = CreateItem(group, coordinate);
            if (item != null) {
                item._bindCoordinateValue(coordinate);
            }

            return item;
        }

        /// <summary>
        /// Searches every overlay view of the plot for an annotation group with this name and an
        /// equal coordinate; returns null when none matches, because the holder starts out holding
        /// the default value.
        /// </summary>
        private IAnnotationGroupView FindGroup(IPlotView plotView, IPoint coordinate, string groupName) {
            ValueHolder<IAnnotationGroupView> holder = new ValueHolder<IAnnotationGroupView>();

            HitSearchState state = new HitSearchState();
            state.GroupName = groupName;
            state.Coordinate = coordinate;
            // The traversal calls CollectMatches once per overlay view, with the holder passed as
            // shared state.
            plotView._traverseOverlayView<IContentHolder<IAnnotationGroupView>>(
                new Handler2<IOverlayItemView, IContentHolder<IAnnotationGroupView>>(state.CollectMatches), holder);

            return holder.Content;
        }

        /// <summary>
        /// Without a group name, or when no matching group exists yet, a new GroupTextAnnotation is
        /// created that can start a group; otherwise an OverlayTextAnnotation attached to the
        /// existing group is returned.
        /// </summary>
        private IPointContainerView CreateItem(GroupView group, IPoint coordinate) {
            string groupName = _getOption().groupName;
            // A null group name skips the plot-wide search entirely.
            if (groupName != null) {
                IAnnotationGroupView existing = FindGroup(
                    _getCartesianPlotView(), coordinate, groupName);
                if (existing != null) {
                    return new OverlayTextAnnotation<TOption, TDefinition, GroupOverlayView<TPlot, TOption, TDefinition>>(
                        this,
                        group,
                        existing
                        );
                }
            }

            return new GroupTextAnnotation<TOption, TDefinition, GroupOverlayView<TPlot, TOption, TDefinition>>(
                this,
                group,
                groupName
                );
        }

        /// <summary>
        /// Only items that are annotation group views are laid out here; other items get no layout
        /// from this method.
        /// </summary>
        protected override void LayoutCore(IChartRenderer renderer, IRenderContext context) {
            // The begin/restore pair brackets all item layouts, so transform changes made by items
            // do not carry past this method.
            renderer.beginTransform();
            foreach (IAnnotationOverlayModel item in _getAnnotationOverlayItemViews()) {
                if (item is IAnnotationGroupView) {
                    item._layout(renderer, context);
                }
            }
            renderer.restoreTransform();
        }

        /// <summary>
        /// Carries the search key (group name and coordinate) into the traversal callback, because
        /// the handler delegate receives only the view and the holder.
        /// </summary>
        private sealed class HitSearchState
        {
            public string GroupName;

            public IPoint Coordinate;

            /// <summary>
            /// Takes the first match: for example, with two overlays named "g" whose items sit at
            /// coordinates (1,2) and (3,4), a search for (3,4) skips the first overlay's item and
            /// stores the second one's.
            /// </summary>
            internal void CollectMatches(IOverlayItemView view, IContentHolder<IAnnotationGroupView> holder) {
                // A view must implement all three interfaces; views missing any of them are
                // ignored.
                if (!(view is IAnnotationOverlayView) || !(view is AnnotationOverlayHost) || !(view is IGroupedAnnotationView)) {
                    return;
                }

                IGroupedAnnotationView groupedView = view as IGroupedAnnotationView;
                // Uses string equality, so names must match exactly, case included.
                if (groupedView._getGroupName() != GroupName) {
                    return;
                }

                foreach (IAnnotationOverlayModel item in groupedView._getAnnotationOverlayItemViews()) {
                    IAnnotationGroupView groupView = item as IAnnotationGroupView;
                    // Coordinates are compared with the shared coordinate value comparer rather
                    // than by reference, so separately created points with equal values match.
                    if (groupView != null && CoordinateEqualityComparer._coordinateValueEqualityComparer._equalsWith(Coordinate, groupView._coordinateValue())) {
                        holder.Content = groupView;
                        // Flags _cancel so the traversal can stop after the first match, in
                        // addition to the early return from this view's loop.
                        holder._cancel = true;
                        return;
                    }
                }
            }
        }
    }
    /// <summary>
    /// Text annotation tied to one point view of a series, identified by that point and its owning
    /// overlay.
    /// </summary>
    internal class KeyedOverlayView<TOption, TDefinition, THost> : GroupedTextAnnotationBase<TOption, TDefinition, THost> where TOption : IGroupAnnotationOptions where TDefinition : IOverlayDefinition where THost : AnnotationOverlayHost, IDefinitionProvider<TDefinition>, IDataSource<TOption>
    {
        /// <summary>
        /// The point view whose id feeds ComputeId.
        /// </summary>
        protected readonly IPointView series;

        public KeyedOverlayView(
            THost owner,
            GroupView group,
            IPointView point,
            string groupName
            ) : base(owner, group, groupName)
        {
            series = point;
        }

        /// <summary>
        /// Joins the point id and the owner id with no separator before hashing; for ids "p3" and
        /// "ov1" the hashed text is "p3ov1".
        /// </summary>
        protected override string ComputeId() {
            return HashHelper._hashCode("" + series.Id()  + _owner.Id());
        }
    }
    /// <summary>
    /// Traversal state that carries a single found item out of a traversal; Content stays at the
    /// default value until a callback sets it.
    /// </summary>
    internal class ValueHolder<TItem> : TraverseState, IContentHolder<TItem>, IHitItem where TItem : IOverlayView3
    {
        private TItem content;

        public TItem Content {
            get {
                return content;
            }
            set {
                content = value;
            }
        }

        public ValueHolder() {
            Content = default(TItem);
        }
    }
    /// <summary>
    /// Polyline built from parallel x and y value lists.
    /// </summary>
    internal class PointSeries : IPolyline, IInterfaceQueryable
    {
        private readonly System.Collections.Generic.List<double> xs;

        private readonly System.Collections.Generic.List<double> ys;

        /// <summary>
        /// Returns null rather than an object when either list is null; the two lists' lengths are
        /// not compared.
        /// </summary>
        public static IPolyline Create(System.Collections.Generic.List<double> xValues, System.Collections.Generic.List<double> yValues) {
            if (xValues != null && yValues != null) {
                return new PointSeries(xValues, yValues);
            }

            return null;
        }

        protected PointSeries(
            System.Collections.Generic.List<double> xValues,
            System.Collections.Generic.List<double> yValues
            ) {
            // Both lists go through ArrayExtensions.slice here and again on every read through _xs
            // and _ys.
            xs = ArrayExtensions.slice<double>(xValues);
            ys = ArrayExtensions.slice<double>(yValues);
        }

        public System.Collections.Generic.List<double> _xs() {
            return ArrayExtensions.slice<double>(xs);
        }

        public System.Collections.Generic.List<double> _ys() {
            return ArrayExtensions.slice<double>(ys);
        }

        /// <summary>
        /// Exposes no extra interfaces; every name returns null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string name) {
            return null;
        }
    }
    /// <summary>
    /// Base for line annotations between a start point and an end point. Each end resolves from a
    /// rule value first and falls back to the value set through _setStart or _setEnd.
    /// </summary>
    internal abstract class SegmentOverlayBase<TOption, TDefinition, THost>
        : AnnotationOverlayViewBase<TOption, TDefinition, THost>, LineAnnotationView, IAnnotationOverlayModel, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ItemView, ILineModel, ITextRangeModel, IOverlayItemModel where TOption : IAnnotation2 where TDefinition : IOverlayDefinition where THost : AnnotationOverlayHost, IDefinitionProvider<TDefinition>, IDataSource<TOption>
    {
        /// <summary>
        /// Fallback start point; stays null until _setStart receives text that parses.
        /// </summary>
        private IPoint startValue;

        private IPoint endValue;

        /// <summary>
        /// Registers an attachment registry holding one line attachment agent for the cartesian
        /// group, under a fixed key.
        /// </summary>
        public SegmentOverlayBase(THost owner, GroupView group) : base(owner, group) {
            AttachmentAgentRegistry registry = _getAttachmentAgentManager();
            _bindAttachmentManager(
                registry, @""
                );
        }

        /// <summary>
        /// The id depends on the owner's id and how many overlay items it holds when computed: an
        /// owner "ov1" holding 2 items hashes "ov12".
        /// </summary>
        protected override string ComputeId() {
            return HashHelper._hashCode(
                "" +
                _owner.Id() +
                _owner._getAnnotationOverlayItemViews().Count.ToString()
                );
        }

        /// <summary>
        /// Text that fails to parse leaves the previous start point in place rather than clearing
        /// it.
        /// </summary>
        public void _setStart(string text) {
            IPoint point = ChartGeometryHelpers._parseCoordinateValue(text);
            if (point != null) {
                startValue = point;
            }
        }

        public void _setEnd(string text) {
            IPoint point = ChartGeometryHelpers._parseCoordinateValue(text);
            if (point != null) {
                endValue = point;
            }
        }

        /// <summary>
        /// A rule value that is present and parses wins; a missing or unparseable rule value falls
        /// back to startValue, which may itself be null.
        /// </summary>
        public IPoint _start() {
            object value = GetRuleValue(
                @"",
                null,
                false
                );
            if (value != null) {
                IPoint point = ChartGeometryHelpers._parseCoordinateValue(StringHelper._toStringOrNull(value));
                if (point != null) {
                    return point;
                }
            }

            return startValue;
        }

        /// <summary>
        /// Same resolution as _start, using the end rule value and endValue as the fallback.
        /// </summary>
        public IPoint _end() {
            object value = GetRuleValue(
                @"",
                null,
                false
                );
            if (value != null) {
                IPoint point = ChartGeometryHelpers._parseCoordinateValue(StringHelper._toStringOrNull(value));
                if (point != null) {
                    return point;
                }
            }

            return endValue;
        }

        /// <summary>
        /// String form of the resolved start point, or null when none resolves; because it calls
        /// _start, rule overrides appear here too.
        /// </summary>
        public string start {
            get {
                IPoint point = _start();
                if (point != null) {
                    return point._toString();
                }

                return null;
            }
        }

        /// <summary>
        /// String form of the resolved end point, or null; it mirrors start.
        /// </summary>
        public string EndText {
            get {
                IPoint point = _end();
                if (point != null) {
                    return point._toString();
                }

                return null;
            }
        }

        /// <summary>
        /// Builds a new registry on every call; the registry holds one agent bound to the cartesian
        /// group view.
        /// </summary>
        public AttachmentAgentRegistry _getAttachmentAgentManager() {
            AttachmentAgent[] agents = new AttachmentAgent[1]
                { new LineAttachmentAgent(cartesianGroup._getCartesianGroupView()) };
            return new AttachmentAgentRegistry(agents);
        }

        /// <summary>
        /// Returns [start.x, end.x], or null when either end is unresolved; each _start and _end
        /// call re-resolves the rule values.
        /// </summary>
        public override System.Collections.Generic.List<double> _xs() {
            if (_start() != null && _end() != null) {
                return new System.Collections.Generic.List<double>
                    {
                        _start().x,
                        _end().x
                    };
            }

            return null;
        }

        /// <summary>
        /// Returns [start.y, end.y], or null under the same condition as _xs.
        /// </summary>
        public override System.Collections.Generic.List<double> _ys() {
            if (_start() != null && _end() != null) {
                return new System.Collections.Generic.List<double>
                    {
                        _start().y,
                        _end().y
                    };
            }

            return null;
        }

        /// <summary>
        /// A segment with an unresolved end is never visible.
        /// </summary>
        public override bool _isVisible() {
            IPoint from = _start();
            IPoint to = _end();
            if (from == null || to == null)
            {
                return false;
            }

            // Both x values are tested against the x axis range; for example, x values 2 and 5 on
            // an axis spanning 0 to 10 make this return false.
            if (IsWithinXAxisRange(from.x) && IsWithinXAxisRange(to.x)) {
                return false;
            }

            // The y values are checked the same way against the y axis range.
            if (IsWithinYAxisRange(from.y) && IsWithinYAxisRange(to.y)) {
                return false;
            }

            return base._isVisible();
        }

        /// <summary>
        /// Returns itself only for one fixed name, a matching attachment key and two resolved end
        /// points; everything else goes to the base.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string name) {
            if (name == @"" && AttachmentKey == @"" && _start() != null && _end() != null) {
                return this;
            }

            return base.queryInterface(name);
        }
    }
    /// <summary>
    /// Segment whose option also supplies width and endOffset.
    /// </summary>
    internal class SizedSegmentOverlay<TOption, TDefinition, THost>
        : SegmentOverlayBase<TOption, TDefinition, THost>, LineAnnotationView, IAnnotationOverlayModel, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ItemView, dsk, ITextRangeModel, IOverlayItemModel where TOption : ICartesianPlotDefinition where TDefinition : IOverlayDefinition where THost : AnnotationOverlayHost, IDefinitionProvider<TDefinition>, IDataSource<TOption>
    {
        public SizedSegmentOverlay(THost owner, GroupView group) : base(owner, group) { }

        /// <summary>
        /// Fills a new object, created with two null arguments, with the option's width and
        /// endOffset, reading the option once.
        /// </summary>
        protected override doc __nfab1b845b43430d5b3727e2c() {
            dnb style = new dnb(null, null);
            TOption option = GetOption();
            style.width = option.width;
            style.endOffset = option.endOffset;
            return style;
        }
    }
    /// <summary>
    /// Segment with no size settings; its override returns a fresh object without reading the
    /// option.
    /// </summary>
    internal class PlainSegmentOverlay<TOption, TDefinition, THost> : SegmentOverlayBase<TOption, TDefinition, THost> where TOption : IAnnotation2 where TDefinition : IOverlayDefinition where THost : AnnotationOverlayHost, IDefinitionProvider<TDefinition>, IDataSource<TOption>
    {
        public PlainSegmentOverlay(THost owner, GroupView group) : base(owner, group) { }

        protected override doc __nfab1b845b43430d5b3727e2c() {
            return new dmz();
        }
    }
    /// <summary>
    /// Overlay that draws one segment per group view, using the start and End expressions from its
    /// option.
    /// </summary>
    internal class RangeOverlayView<TPlot, TOption, TDefinition> : AnnotationOverlayContainer<TPlot, TOption, TDefinition> where TPlot : CartesianPlotView3 where TOption : zh where TDefinition : IOverlayDefinition, IDataSource<TOption>
    {
        public RangeOverlayView(TPlot plotView, TDefinition definition) : base(plotView, definition) {
        }

        /// <summary>
        /// Each expression goes through _parseExcelExpression and then the setter; an expression
        /// that does not parse leaves that end null, so the segment reports itself not visible.
        /// </summary>
        protected virtual LineAnnotationView CreateSegmentView(GroupView group) {
            PlainSegmentOverlay<TOption, TDefinition, RangeOverlayView<TPlot, TOption, TDefinition>> view =
                new PlainSegmentOverlay<TOption, TDefinition, RangeOverlayView<TPlot, TOption, TDefinition>>(
                    this,
                    group
                    );
            if (view != null) {
                view._setStart(view._parseExcelExpression(
                    _getOption().start));
                view._setEnd(view._parseExcelExpression(
                    _getOption().End));
            }

            return view;
        }

        /// <summary>
        /// Adds segments after the items made by the base build.
        /// </summary>
        public override void _buildOverlayItemViews() {
            LineAnnotationView itemView = default;
            base._buildOverlayItemViews();
            foreach (GroupView group in _getGroupViews()) {
                TOption option = _getOption();

                // The option is the same for every group, so a missing start or End stops the loop
                // before any segment is appended.
                if (option.start == null)
                {
                    break;
                }

                if (option.End == null)
                {
                    break;
                }

                // itemView is reassigned for each group; every segment is appended to the shared
                // item list.
                itemView = CreateSegmentView(group);
                ArrayExtensions.Append<IAnnotationOverlayModel>(
                    _getAnnotationOverlayItemViews(),
                    new IAnnotationOverlayModel[] { itemView });
            }
        }
    }
    /// <summary>
    /// Range overlay whose segments carry width and endOffset from the option.
    /// </summary>
    internal class SizedRangeOverlayView<TPlot, TOption, TDefinition> : RangeOverlayView<TPlot, TOption, TDefinition> where TPlot : CartesianPlotView3 where TOption : ICartesianPlotDefinition where TDefinition : IOverlayDefinition, IDataSource<TOption>
    {
        public SizedRangeOverlayView(TPlot plotView, TDefinition definition) : base(plotView, definition) {
        }

        /// <summary>
        /// Same setup as the base method but builds SizedSegmentOverlay, so only the segment type
        /// differs.
        /// </summary>
        protected override LineAnnotationView CreateSegmentView(GroupView group) {
            SizedSegmentOverlay<TOption, TDefinition, SizedRangeOverlayView<TPlot, TOption, TDefinition>> view =
                new SizedSegmentOverlay<TOption, TDefinition, SizedRangeOverlayView<TPlot, TOption, TDefinition>>(this, group);
            if (view != null) {
                view._setStart(view._parseExcelExpression(_getOption().start));
                view._setEnd(view._parseExcelExpression(_getOption().End));
            }

            return view;
        }
    }
    /// <summary>
    /// Series overlay that attaches text annotations to point views and joins them to an existing
    /// group on the same point when the group name matches.
    /// </summary>
    internal class GroupLookupOverlay<TPlot, TOption, TDefinition> : SeriesOverlayBase<TPlot, TOption, TDefinition> where TPlot : CartesianPlotView3 where TOption : IAnnotationOptions where TDefinition : IOverlayDefinition, IDataSource<TOption>
    {
        public GroupLookupOverlay(
            TPlot plotView,
            TDefinition definition,
            System.Collections.Generic.List<IChartItem3> items
            ) : base(plotView, definition, items)
        {
        }

        /// <summary>
        /// Binds the point only to a non-null item; a null point produces no item.
        /// </summary>
        protected override IPointContainerView CreateSeriesOverlayItem(IPointView point, GroupView group) {
            IPointContainerView item = CreateItem(group, point);
            if (item != null) {
                item._bindPointView(point);
            }

            return item;
        }

        /// <summary>
        /// Looks only at overlay items already on this point and returns the first whose group name
        /// matches exactly, so the order of the point's overlay items decides ties.
        /// </summary>
        private IAnnotationGroupView FindGroup(IPointView point, string groupName) {
            foreach (IOverlayView3 view in point._overlayItemViews()) {
                IAnnotationGroupView groupView = view as IAnnotationGroupView;
                if (groupView != null && groupView._groupName() == groupName) {
                    return groupView;
                }
            }

            return null;
        }

        /// <summary>
        /// When the group name is null or no group on the point matches, a KeyedOverlayView is
        /// created with that name (null included); otherwise a PointTextAnnotation joins the found
        /// group.
        /// </summary>
        private IPointContainerView CreateItem(GroupView group, IPointView point) {
            if (point != null) {
                TOption option = _getOption();
                string groupName = option.groupName;
                if (groupName != null) {
                    IAnnotationGroupView existing = FindGroup(point, groupName);
                    if (existing != null) {
                        return new PointTextAnnotation<TOption, TDefinition, GroupLookupOverlay<TPlot, TOption, TDefinition>>(
                            this,
                            group,
                            point,
                            existing
                            );
                    }
                }
                return new KeyedOverlayView<TOption, TDefinition, GroupLookupOverlay<TPlot, TOption, TDefinition>>(this, group, point, groupName);
            }

            return null;
        }

        /// <summary>
        /// Same layout rule as GroupOverlayView: only group views are laid out, inside one
        /// transform pair.
        /// </summary>
        protected override void LayoutCore(IChartRenderer renderer, IRenderContext context) {
            renderer.beginTransform();
            foreach (IAnnotationOverlayModel item in _getAnnotationOverlayItemViews()) {
                if (item is IAnnotationGroupView) {
                    item._layout(renderer, context);
                }
            }
            renderer.restoreTransform();
        }
    }
    /// <summary>
    /// Definition for overlays on bar plots built from a styled item.
    /// </summary>
    internal class BarOverlayDefinition : OverlayDefinitionBase<IStyledItem>
    {
        /// <summary>
        /// The item's display value goes through EnumHelper._toNonNullEnum, with the enum's default
        /// value as the fallback argument.
        /// </summary>
        public BarOverlayDefinition(IPlotDefinition definition, IStyledItem styledItem)
            : base(definition, styledItem, EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.OverlayDisplay
                >(styledItem.display, default(GrapeCity.DataVisualization.Options.OverlayDisplay)))
        {
        }

        /// <summary>
        /// Builds a connector overlay only when the option type matches a fixed name, the plot is
        /// both a cartesian and a bar plot view, and its data model is category based; any other
        /// case returns null.
        /// </summary>
        public override IOverlayItemView _buildOverlayView(IPlotView plotView) {
            if (option.type == @"" && plotView is CartesianPlotView3 && plotView is BarPlotView) {
                BarPlotView barView = plotView as BarPlotView;
                if (barView._getCartesianPlotDataModel() is CategoryPlotDataModel) {
                    return new ConnectorOverlayView<BarPlotView, IStyledItem, BarOverlayDefinition>(
                        barView, this);
                }
            }

            return null;
        }
    }
    /// <summary>
    /// Plugin entry that turns chart options into overlay definitions for bar cartesian plots;
    /// name, type and priority are set once by the constructor.
    /// </summary>
    internal class OverlayPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string nameValue;

        private string typeValue;

        private double priorityValue;

        /// <summary>
        /// Priority starts at 0; name and type are fixed values, and their private setters allow no
        /// later change.
        /// </summary>
        public OverlayPlugin() {
            name = @"";
            type = @"";
            priority = 0;
        }

        /// <summary>
        /// Returns null for non-bar plot definitions and for options that match neither branch.
        /// </summary>
        public IOverlayDefinition _buildOverlayDefinition(
            IPlotDefinition definition,
            IChartOption option,
            IPlugin plugin
            ) {
            if (PlotDefinitionChecks._isBarCartesianPlotDefinition(definition)) {
                // A styled item is used as is; a plain styled option must match the type check
                // before it is wrapped.
                if (option is IStyledItem) {
                    IStyledItem styledItem = option as IStyledItem;
                    return new BarOverlayDefinition(definition, styledItem);
                }
                if (option is IStyled) {
                    IStyled styled = option as IStyled;
                    if (styled.type == @"") {
                        // Strict mode stays null when the option does not provide it, so the
                        // wrapper receives no strict-mode setting.
                        System.Nullable<bool> strictMode;
                        IStrictModeOption strictOption = styled as IStrictModeOption;
                        if (strictOption == null)
                        {
                            strictMode = null;
                        } else {
                            strictMode = strictOption._strictMode;
                        }
                        // Wraps the option's raw value in ChartStyleOptions so
                        // BarOverlayDefinition always receives an IStyledItem.
                        return new BarOverlayDefinition(definition, new ChartStyleOptions(option.option(), strictMode));
                    }
                }
            }

            return null;
        }

        public string name {
            get {
                return nameValue;
            }
            private set {
                nameValue = value;
            }
        }

        public string type {
            get {
                return typeValue;
            }
            private set {
                typeValue = value;
            }
        }

        public double priority {
            get {
                return priorityValue;
            }
            private set {
                priorityValue = value;
            }
        }

        /// <summary>
        /// Answers with itself for either of two fixed interface names, and null for anything else.
        /// </summary>
        public IInterfaceQueryable queryInterface(string name) {
            if (name ==
                @"" ||
                name ==
                    @"") {
                return this;
            }

            return null;
        }

        /// <summary>
        /// Shared instance built once with the constructor's default name, type and priority.
        /// </summary>
        public static readonly OverlayPlugin _defaultPlugin = new OverlayPlugin();
    }
}
