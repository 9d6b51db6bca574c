/*
 * Lays out, draws, hit-tests and disposes a group of legend views that share one container inside
 * a chart's legend layer. The constructor keeps the caller's list of views and makes itself their
 * parent. Layout finishes in OnLayoutComplete: the bounds are clamped, an alignment offset is
 * taken from the views' margins, and each view is measured to give a raw size and a group-adjusted
 * size. The subclass places the groups through LayoutGroups, and an ILegendLayout chosen by
 * orientation fits the rectangles before each view lays itself out. ApplyLayout rebuilds the
 * scroll controller on every pass, and dispose releases it together with all child views.
 */
using System.Collections.Generic;
using System.Linq;
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Base for legend containers whose subclasses supply the orientation (_isVertical) and the
	/// group placement (LayoutGroups); the rest of the layout, scrolling, rendering and hit-testing
	/// is shared here.
	/// </summary>
	internal abstract class LegendCollectionView
    : ScrollableItemBase<ILegendLayerView>
	, ILegendListView
	, IView
	, IInterfaceQueryable
	, ICoordinateSystemLayout
	, IHitTestable
    , IScrollableView
    , IBoundable
    , ILayoutable
    , IDisposableResource
	{
		/// <summary>
		/// Replaced on every ApplyLayout pass and null whenever _canScroll refused it or dispose
		/// has run.
		/// </summary>
		private IScrollable scrollController;
		private readonly string groupName;
		/// <summary>
		/// Both values are read once at construction; the threshold is the least overflow of the
		/// logic size past the scroll rectangle that _canScroll counts.
		/// </summary>
		private readonly double scrollThreshold;
        /// <summary>
        /// The caller's own list, held as given, so later changes the caller makes to it are seen
        /// here.
        /// </summary>
        private readonly System.Collections.Generic.List<ILegendView> legendViews;

        /// <summary>
        /// Orientation switch: it picks the layout class, whether vAlign or hAlign sets the
        /// alignment slot, and whether ComputeGroupSize adjusts width or height.
        /// </summary>
        protected abstract bool _isVertical();

        /// <summary>
        /// Receives index-aligned lists (entry i of each size list belongs to views[i]) after
        /// measuring and before the final ILegendLayout pass.
        /// </summary>
        protected abstract void LayoutGroups(System.Collections.Generic.List<ISize> measuredSizes, System.Collections.Generic.List<ISize> adjustedSizes, System.Collections.Generic.List<ILegendView> views, IRectangle bounds, double alignmentOffset);

        public LegendCollectionView(ILegendLayerView owner, System.Collections.Generic.List<ILegendView> views)
        : base(owner)
        {
            groupName = ResourceStrings.LookupString("", 58530);
            scrollThreshold = EmbeddedArrays.GetDouble(27);
            legendViews = views;
            using (var enumerator = views.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    // Parents are linked before any layout, so each view can reach this container
                    // from its own layout and render code.
                    enumerator.Current._internalParentView(this);
                }
        }

        public IChartPlot _getPlotAreaView()
        {
            return _getLegendLayerView()._getPlotAreaView();
        }

        public IRectangle _getScrollRect()
        {
            // Only the part of this container that overlaps the plot area counts as the visible
            // scroll window.
            return RectangleHelper._intersectionOfRectangle(new IRectangle[]{ _getPlotAreaView()._getRectangle(), _getRectangle() });
        }

        protected IScrollable CreateScrollController()
        {
            // A new controller bound to this view; ApplyLayout disposes the previous one first, so
            // at most one exists.
            return new ScrollableContainer2<ILegendListView>(this);
        }

        public System.Collections.Generic.List<ILegendView> _legendViews()
        {
            return legendViews;
        }

        protected override string GetGroupName()
        {
            return groupName;
        }

        /// <summary>
        /// Precedence: the plot area's legend wrapping if set, then the config option's legend
        /// wrapping, then a default from the embedded table.
        /// </summary>
        protected bool ResolveWrapping()
        {
            ILegend2 plotLegend, configLegend;
            return (plotLegend = _getPlotAreaView()._getDefinition()._plotAreaOption.legend) != null && plotLegend.wrapping.HasValue
                ? plotLegend.wrapping.Value
                : (configLegend = _getPlotAreaView()._getDefinition()._getDvConfigOption().legend) != null && configLegend.wrapping.HasValue
                    ? configLegend.wrapping.Value
                    : EmbeddedArrays.GetInt(1) != 0;
        }

        /// <summary>
        /// Folds each view's width option into one value. Null options are skipped; one Type code
        /// scales option.value by the plot area width, another uses it as is, and any other type
        /// yields null. Example: with a plot area 400 wide, a scaled option of 0.25 gives 100,
        /// while an as-is option of 120 stays 120; the two are then combined with MathHelper.max.
        /// Returns null when there are no views or every option is null.
        /// </summary>
        public double? _groupWidth()
        {
            var options = ArrayExtensions.Map(_legendViews(), view => view._option.width);
            double? result = null;
            using (var enumerator = options.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    var option = enumerator.Current;
                    if (option == null)
                        continue;
                    double? value = null;
                    if ((int)option.Type == EmbeddedArrays.GetInt(2))
                    {
                        value = option.value * _getPlotAreaView()._getRectangle().width;
                    }
                    else if ((int)option.Type == EmbeddedArrays.GetInt(14))
                    {
                        value = option.value;
                    }

                    // The first non-null option seeds the result, even when its own value came out
                    // null.
                    if (!result.HasValue)
                    {
                        result = value;
                    }
                    else
                    {
                        result = MathHelper.max(new double?[] { result, value });
                    }
                }
            return result;
        }

        /// <summary>
        /// Same walk as _groupWidth over maxWidth, but the values are combined with MathHelper.min.
        /// </summary>
        public double? _groupMaxWidth()
        {
            var options = ArrayExtensions.Map(_legendViews(), view => view._option.maxWidth);
            double? result = null;
            using (var enumerator = options.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    var option = enumerator.Current;
                    if (option == null)
                        continue;
                    double? value = null;
                    if ((int)option.Type == EmbeddedArrays.GetInt(2))
                    {
                        value = option.value * _getPlotAreaView()._getRectangle().width;
                    }
                    else if ((int)option.Type == EmbeddedArrays.GetInt(14))
                    {
                        value = option.value;
                    }

                    if (!result.HasValue)
                    {
                        result = value;
                    }
                    else
                    {
                        result = MathHelper.min(new double?[] { result, value });
                    }
                }
            return result;
        }

        /// <summary>
        /// Same walk as _groupWidth over height, scaling by the plot area height instead of its
        /// width.
        /// </summary>
        public double? _groupHeight()
        {
            var options = ArrayExtensions.Map(_legendViews(), view => view._option.height);
            double? result = null;
            using (var enumerator = options.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    var option = enumerator.Current;
                    if (option == null)
                        continue;
                    double? value = null;
                    if ((int)option.Type == EmbeddedArrays.GetInt(2))
                    {
                        value = option.value * _getPlotAreaView()._getRectangle().height;
                    }
                    else if ((int)option.Type == EmbeddedArrays.GetInt(14))
                    {
                        value = option.value;
                    }

                    if (!result.HasValue)
                    {
                        result = value;
                    }
                    else
                    {
                        result = MathHelper.max(new double?[] { result, value });
                    }
                }
            return result;
        }

        /// <summary>
        /// Walks maxHeight, scaling by the plot area height, and combines the values with
        /// MathHelper.max as _groupHeight does.
        /// </summary>
        public double? _groupMaxHeight()
        {
            var options = ArrayExtensions.Map(_legendViews(), view => view._option.maxHeight);
            double? result = null;
            using (var enumerator = options.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    var option = enumerator.Current;
                    if (option == null)
                        continue;
                    double? value = null;
                    if ((int)option.Type == EmbeddedArrays.GetInt(2))
                    {
                        value = option.value * _getPlotAreaView()._getRectangle().height;
                    }
                    else if ((int)option.Type == EmbeddedArrays.GetInt(14))
                    {
                        value = option.value;
                    }

                    if (!result.HasValue)
                    {
                        result = value;
                    }
                    else
                    {
                        result = MathHelper.max(new double?[] { result, value });
                    }
                }
            return result;
        }

        protected bool HasMultipleLegends()
        {
            // Compares the view count against a constant from the embedded table; it decides both
            // scrolling and whether ComputeGroupSize adjusts anything.
            return _legendViews().Count > EmbeddedArrays.GetInt(1);
        }

        /// <summary>
        /// A scroll is only considered when the base allows it and there are multiple legends.
        /// Width overflow of the logic size past the scroll rectangle is checked first, then height
        /// overflow, each against scrollThreshold; every result value comes from the embedded
        /// table.
        /// </summary>
        public override bool _canScroll()
        {
            if (!base._canScroll())
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            if (HasMultipleLegends())
            {
                IRectangle scrollRect = _getScrollRect();
                ISize logicSize = _getLogicSize();
                if (logicSize.width - scrollRect.width >= scrollThreshold)
                {
                    return EmbeddedArrays.GetInt(1) != 0;
                }
                return (logicSize.height - scrollRect.height >= scrollThreshold ? 0 : 1) == EmbeddedArrays.GetInt(0);
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }

        protected override void ApplyLayout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            // The base layout runs first, so the rectangles _canScroll reads are up to date.
            base.ApplyLayout(renderer, bounds, context);
            if (scrollController != null)
            {
                // The old controller is released before the decision is made again, so a container
                // that can no longer scroll ends up with none.
                scrollController.dispose();
                scrollController = null;
            }
            if (_canScroll())
            {
                scrollController = CreateScrollController();
            }
        }

        protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            // Cloned so clamping does not change the rectangle the caller passed in; width and
            // height are then raised to a lower bound from the embedded table.
            bounds = bounds.clone();
            if (bounds.width < EmbeddedArrays.GetDouble(0))
            {
                bounds.width = EmbeddedArrays.GetDouble(0);
            }
            if (bounds.height < EmbeddedArrays.GetDouble(0))
            {
                bounds.height = EmbeddedArrays.GetDouble(0);
            }
            var views = _legendViews();
            // The same offset goes to the sizer and to LayoutGroups, so both see one alignment.
            double alignmentOffset = ComputeAlignmentOffset(views, _isVertical());
            new LegendItemSizer(CloneSize(bounds.size), _isVertical(), alignmentOffset).Arrange(renderer, views);
            // The result is a pair: index 0 holds the raw measured sizes and index 1 the sizes
            // adjusted by ComputeGroupSize.
            var sizes = MeasureLegends(views, renderer);
            var measuredSizes = ArrayExtensions.Get(sizes, EmbeddedArrays.GetInt(0));
            var adjustedSizes = ArrayExtensions.Get(sizes, EmbeddedArrays.GetInt(1));
            LayoutGroups(measuredSizes, adjustedSizes, views, bounds, alignmentOffset);
            ILegendLayout layout = CreateLegendLayout(_getRectangle());
            // Every rectangle starts at the origin with its adjusted size; the layout built on
            // this container's rectangle receives them paired with their views.
            var rectangles = ArrayExtensions.Map(adjustedSizes, size => GeometryFactory.buildRectangle(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0), size.width, size.height));
            int count = views.Count;
            for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
            {
                layout.Push(ArrayExtensions.Get(views, index), ArrayExtensions.Get(rectangles, index));
            }

            // layout runs only after every view and rectangle has been pushed.
            layout.layout();
            for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
            {
                var rectangle = ArrayExtensions.Get(rectangles, index);
                // The raw measured size is exposed on the context only while its own view lays
                // out, and cleared afterwards so the next view or later code does not see a stale
                // size.
                context._originalLegendSize = ArrayExtensions.Get(measuredSizes, index);
                ArrayExtensions.Get(views, index)._layout(renderer, rectangle, context);
                context._originalLegendSize = null;
            }
        }

        /// <summary>
        /// Virtual so a subclass can change how the bounds size handed to the sizer is copied.
        /// </summary>
        protected virtual ISize CloneSize(ISize size)
        {
            return size.clone();
        }

        private ILegendLayout CreateLegendLayout(IRectangle rectangle)
        {
            // Vertical containers use LegendLayout3 and horizontal ones use AlignedItemsLayout.
            return _isVertical() ? (ILegendLayout)new LegendLayout3(rectangle) : new AlignedItemsLayout(rectangle);
        }

        /// <summary>
        /// Always works on a copy. With multiple legends the copy comes back unchanged; otherwise
        /// only the width (vertical) or height (horizontal) is changed. A max option wins over a
        /// fixed one: the measured value is combined with it through MathHelper.huy, and only when
        /// no max exists is the fixed value set outright.
        /// </summary>
        protected virtual ISize ComputeGroupSize(ISize size, ILegendOptions options)
        {
            ISize result = size.clone();
            if (HasMultipleLegends())
            {
                return result;
            }
            if (_isVertical())
            {
                double? width = _groupWidth();
                double? maxWidth = _groupMaxWidth();
                if (maxWidth.HasValue)
                {
                    result.width = MathHelper.huy(result.width, maxWidth.Value);
                }
                else if (width.HasValue)
                {
                    result.width = width.Value;
                }
                return result;
            }

            double? height = _groupHeight();
            double? maxHeight = _groupMaxHeight();
            if (maxHeight.HasValue)
            {
                result.height = MathHelper.huy(result.height, maxHeight.Value);
            }
            else if (height.HasValue)
            {
                result.height = height.Value;
            }
            return result;
        }

        private List<System.Collections.Generic.List<ISize>> MeasureLegends(System.Collections.Generic.List<ILegendView> views, IChartRenderer renderer)
        {
            var measuredSizes = new System.Collections.Generic.List<ISize>();
            var adjustedSizes = new List<ISize>();
            int count = views.Count;
            for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
            {
                ILegendView view = ArrayExtensions.Get(views, index);
                // Every view is measured against the same size, built from one embedded constant
                // in both dimensions; the raw result is kept before the group adjustment.
                ISize size = view._measure(renderer, GeometryFactory.buildSize(EmbeddedArrays.GetDouble(31), EmbeddedArrays.GetDouble(31)))._size;
                ArrayExtensions.Append(measuredSizes, new[] { size });
                size = ComputeGroupSize(size, view._option);
                ArrayExtensions.Append(adjustedSizes, new[] { size });
            }

            return new List<List<ISize>>{ measuredSizes, adjustedSizes };
        }

        private double GetAlignmentSlot(ILegendView view)
        {
            // The returned value is used as an index into the three alignment buckets of
            // ComputeAlignmentOffset.
            return _isVertical() ? LegendLayout3.ResolveAlignment(view._option.vAlign) : AlignedItemsLayout.GetAlignmentFactor(view._option.hAlign);
        }

        /// <summary>
        /// Sorts views into three buckets by alignment slot, keeping list order within each bucket,
        /// then reverses one bucket and joins them in bucket order. Example: if the reversed bucket
        /// held B then C and another bucket held A, the joined order is A, C, B. The margins in
        /// that order feed LegendCursor.Consume, whose result is the offset.
        /// </summary>
        private double ComputeAlignmentOffset(System.Collections.Generic.List<ILegendView> views, bool vertical)
        {
            var groups = new List<List<ILegendView>>{ new List<ILegendView>(), new List<ILegendView>(), new List<ILegendView>() };
            using (var enumerator = views.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    var view = enumerator.Current;
                    ArrayExtensions.Append(ArrayExtensions.Get(groups, GetAlignmentSlot(view)), new[] { view });
                }

            ArrayExtensions.reverse<ILegendView>(ArrayExtensions.Get(groups, EmbeddedArrays.GetInt(2)));
            var ordered = new List<ILegendView>();
            using (var enumerator = groups.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    ArrayExtensions.Append(ordered, ArrayExtensions.toArray<ILegendView>(enumerator.Current));
                }
            return new LegendCursor(ArrayExtensions.Map(ordered, view => view._margin()), vertical).Consume();
        }

        protected override void RenderContent(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            using (var enumerator = legendViews.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    var view = enumerator.Current;
                    // Views whose position matches this embedded code are not drawn; the same test
                    // in HitTestOffset keeps them from being hit.
                    if ((int)view._position() == EmbeddedArrays.GetInt(19))
                    {
                        continue;
                    }
                    view._render(renderer, context);
                }
        }

        /// <summary>
        /// Size of the content measured from this container's top-left corner. An empty list gives
        /// a zero size; otherwise each view's right and bottom edge plus its margin are folded in
        /// through MathHelper.huv, starting from an embedded seed. Example: container left 10, view
        /// right 110, right margin 5 gives a width candidate of 105.
        /// </summary>
        public override ISize _getLogicSize()
        {
            IRectangle rectangle = _getRectangle();
            var views = _legendViews();
            if (views.Count == 0)
            {
                return GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
            }
            double width = EmbeddedArrays.GetDouble(55);
            double height = EmbeddedArrays.GetDouble(55);
            double left = rectangle.left;
            double top = rectangle.top;
            using (var enumerator = views.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    var view = enumerator.Current;
                    IRectangle viewRectangle = view._getRectangle();
                    MarginOption margin = view._margin();
                    width = MathHelper.huv(width, viewRectangle.right + margin.right - left);
                    height = MathHelper.huv(height, viewRectangle.bottom + margin.bottom - top);
                }
            return GeometryFactory.buildSize(width, height);
        }

        protected override IHitTestResult HitTestOffset(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
        {
            // Views are tested in reverse list order, so a view drawn later, on top, is found
            // first.
            var views = ArrayExtensions.reverse<ILegendView>(ArrayExtensions.concat<ILegendView>(legendViews));
            using (var enumerator = views.GetEnumerator())
                while (enumerator.MoveNext())
                {
                    var view = enumerator.Current;
                    if ((int)view._position() == EmbeddedArrays.GetInt(19))
                    {
                        continue;
                    }
                    IHitTestResult result = view._hitTest(point, tolerance, filter);
                    if (result != null)
                    {
                        return result;
                    }
                }

            // The base result is used only when no child view reports a hit.
            return base.HitTestOffset(point, tolerance, filter);
        }

        public ILegendLayerView _getLegendLayerView()
        {
            // The owner given to the constructor.
            return _owner;
        }

        /// <summary>
        /// Releases the scroll controller once, since the field is cleared, then disposes every
        /// child view, which this container took over as their parent.
        /// </summary>
        public void dispose()
        {
            if (scrollController != null)
            {
                scrollController.dispose();
                scrollController = null;
            }
            using (var enumerator = (_legendViews()).GetEnumerator())
                while (enumerator.MoveNext())
                {
                    enumerator.Current.dispose();
                }
        }
    }
}
