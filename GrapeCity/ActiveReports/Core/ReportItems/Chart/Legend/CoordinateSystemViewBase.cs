/*
 * Lays out, draws and hit-tests the plot views of a coordinate system inside a scrollable region.
 * OnLayoutComplete lays out each plot view in a rectangle stretched to the logic size when
 * scrolling applies, and sorts the plot additions it finds into front and back lists. When the
 * render context asks for labels, drawing goes into renderer groups, and _redraw later moves those
 * groups to the current scroll offset without rebuilding them. flush replays ContentRenderer into
 * the reference group. Hit testing shifts the point by the scroll offset, then probes front
 * additions, front overlays, plot views, back overlays and back additions in that order, taking
 * the first hit.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Generic over the owner view type, so _owner is typed as T0 and exposes the owner's view
    /// sizes, definition and plot views directly.
    /// </summary>
    class CoordinateSystemViewBase<T0> : ScrollableItemBase<T0>, IPlotListView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable, IDrawable, IHitTestable3, IReferenceGroupElementHolder where T0 : ICoordinateSystemView
    {
        /// <summary>
        /// Looked up once at construction. It is returned by GetGroupName and also used as the
        /// prefix of the reference group's name.
        /// </summary>
        readonly string _groupName;

        /// <summary>
        /// Cleared and refilled on every OnLayoutComplete call. HitTestOffset probes this list
        /// before the plot views, from the last entry to the first.
        /// </summary>
        readonly List<IPlotAddition> _frontAdditions;

        /// <summary>
        /// Filled in the same pass as the front list, but probed last in HitTestOffset, just before
        /// the base fallback.
        /// </summary>
        readonly List<IPlotAddition> _backAdditions;

        /// <summary>
        /// Starts empty. It is returned for the "scrollPane" query and flushed into the reference
        /// group by flush and by FlushState.
        /// </summary>
        protected readonly DrawableCollection ContentRenderer;

        /// <summary>
        /// Stays null until DrawContent runs in label mode, and stays null if the renderer's
        /// createGroup returns null; _redraw skips it while null.
        /// </summary>
        IGroupNode _contentGroup;

        /// <summary>
        /// Set by CreateReferenceGroup. While it is null, flush does nothing and the
        /// reference-group query returns null.
        /// </summary>
        IGroupNode _referenceGroup;

        public CoordinateSystemViewBase(T0 a)
            : base(a)
        {

            _groupName = ResourceStrings.LookupString("Selected Items", 59602);

            _frontAdditions = new List<IPlotAddition>();

            _backAdditions = new List<IPlotAddition>();

            ContentRenderer = new DrawableCollection(System.Array.Empty<IDrawable>());

        }

        public ICoordinateSystemView _getCoordinateSystemView()
        {

            return (ICoordinateSystemView)_owner;
        }

        public IPlotView[] _getPlotViews()
        {

            return _owner._getPlotViews();
        }

        /// <summary>
        /// Scrolling needs the base to allow it and a view size other than 1 on at least one axis.
        /// Horizontal 1 and vertical 2 gives true; 1 and 1 gives false; horizontal 3 gives true
        /// whatever the vertical size is.
        /// </summary>
        public override bool _canScroll()
        {

            var e = base._canScroll();

            T0 f;

            if (!e)
            {

                return false;
            }

            f = _owner;

			if (f._getHorizontalViewSize() == 1)
			{

				return f._getVerticalViewSize() != 1;
			}

            return true;
        }

        /// <summary>
        /// Divides the visible rectangle by the owner's view sizes. A 600×400 rectangle with
        /// horizontal size 0.5 and vertical size 1 gives a logic size of 1200×400.
        /// </summary>
        public override ISize _getLogicSize()
        {

            var d = _getRectangle();

            T0 a = _owner;

            double b;

            double c;

            b = a._getHorizontalViewSize();

            c = a._getVerticalViewSize();

            return GeometryFactory.buildSize(d.width / b, d.height / c);
        }

        /// <summary>
        /// Pushes the current scroll offsets into both groups and flushes them, so scrolling only
        /// moves content that is already built instead of drawing it again.
        /// </summary>
        protected override void _redraw()
        {

            base._redraw();

            if (_contentGroup != null)
            {

                _contentGroup.offsetX = _getScrollX();

                _contentGroup.offsetY = _getScrollY();

                _contentGroup.flush();
            }

            if (_referenceGroup != null)
            {

                _referenceGroup.offsetX = _getScrollX();

                _referenceGroup.offsetY = _getScrollY();

                _referenceGroup.flush();
            }
        }

        /// <summary>
        /// In label mode the content is drawn through a renderer group sized to the logic size, and
        /// the base drawing is skipped. The reference group is created only after the content
        /// group, in the same mode.
        /// </summary>
        protected override void DrawContent(IChartRenderer a, IRenderContext b)
        {

            if (b._renderLabel)
            {

                var c = _getLogicSize();

                IRectangle d;

                d = GetBoundingRect();

                CreateContentGroup(a, b, d, c);
            }
            else
            {

                base.DrawContent(a, b);
            }

            if (b._renderLabel)
            {

                var e = _getLogicSize();

                IRectangle f = GetBoundingRect();

                CreateReferenceGroup(a, b, f, e);
            }
        }

        /// <summary>
        /// Unlike DrawContent, this sizes the reference group to the plot area's own rectangle, not
        /// to the logic size.
        /// </summary>
        protected override void DrawScrolled(IChartRenderer a, IRenderContext b)
        {

            base.DrawScrolled(a, b);

            if (b._renderLabel)
            {

                T0 e = _owner;

                IRectangle c = e._getLayoutView()._getPlotAreaView()._getRectangle();

                ISize d = c.size;

                CreateReferenceGroup(a, b, c, d);
            }

        }

        /// <summary>
        /// The group's draw callback calls DrawBase with the captured context. If the renderer
        /// cannot create a retained group, the same callback draws directly through drawGroup under
        /// the same name and transform.
        /// </summary>
        void CreateContentGroup(IChartRenderer a, IRenderContext b, IRectangle c, ISize d)
        {
            GroupRenderState e = new GroupRenderState();

            e.Owner = this;

            e.Context = b;

            _contentGroup = a.createGroup(ResourceStrings.LookupString("", 57899), null, _transform, c, d.width, d.height, _getScrollX(), _getScrollY(), e.DrawOnCreate);

            if (_contentGroup == null)
            {

                a.drawGroup(ResourceStrings.LookupString("", 57899), null, _transform, e.DrawInGroup);
            }
        }

        /// <summary>
        /// The callback flushes ContentRenderer. The result is stored even when it is null, and
        /// that disables flush and the reference-group query.
        /// </summary>
        void CreateReferenceGroup(IChartRenderer a, IRenderContext b, IRectangle c, ISize d)
        {

            FlushState e = new FlushState();

            e.Owner = this;

            e.Context = b;

            _referenceGroup = a.createGroup(_groupName + ResourceStrings.LookupString("Glyphs", 58627), null, _transform, c, d.width, d.height, _getScrollX(), _getScrollY(), e.FlushContent);

            return;
        }

        /// <summary>
        /// Works on a clone, so the caller's rectangle is left unchanged, and clamps negative sizes
        /// to 0 (a width of -5 becomes 0). When the definition type is not the looked-up "Polar"
        /// value and scrolling applies, views are laid out at the logic size, keeping the same
        /// origin.
        /// </summary>
        protected override void OnLayoutComplete(IChartRenderer a, IRectangle b, IRenderContext c)
        {

            var h = _getPlotViews();

            IRectangle e;

            T0 f;

            ISize g;

            Handler2<IPlotAddition, IHitItem> j;

            LayoutState d = new LayoutState();

            d.Owner = this;

            d.Renderer = a;

            d.Context = c;

            b = b.clone();

            if (b.width < 0)
            {

                b.width = 0;
            }

            if (b.height < 0)
            {

                b.height = 0;
            }

            e = b;

            f = _owner;

            if (f._getDefinition()._getType() != ResourceStrings.LookupString("Polar", 63077))
            {

                if (_canScroll())
                {

                	g = _getLogicSize();

                    e = b.clone();

                    e.width = g.width;

                    e.height = g.height;
                }
            }

            // Both lists are emptied before the loop, so additions from an earlier layout never
            // linger and are never counted twice.
            ArrayExtensions.setLength<IPlotAddition>(_frontAdditions, 0);

            ArrayExtensions.setLength<IPlotAddition>(_backAdditions, 0);

            int i = 0;

            while (i < h.Length)
            {

                IPlotView p = h[i];

                p._layout(d.Renderer, e, d.Context);

                // The delegate is created on first use and then reused for every plot view.
                j = d.Handler;

                if (j == null)
                {

                    d.Handler = j = new Handler2<IPlotAddition, IHitItem>(d.CollectAddition);
                }

                // Each addition found is passed to CollectAddition, which files it by display side
                // and lays it out with the same renderer and context.
                p._traverseAdditionView<IHitItem>(j, null);

                i += 1;
            }
        }

        protected override string GetGroupName()
        {

            return _groupName;
        }

        /// <summary>
        /// Base rendering runs first, then this view's own Draw.
        /// </summary>
        protected override void RenderContent(IChartRenderer a, IRectangle b, IRenderContext c)
        {

            base.RenderContent(a, b, c);

            Draw(a, c);
        }

        /// <summary>
        /// Renders the given additions in list order.
        /// </summary>
        protected void RenderList(List<IPlotAddition> a, IChartRenderer b, IRenderContext c)
        {
            foreach (IPlotAddition d in a)
            {

                d._render(b, c);
            }
        }

        /// <summary>
        /// Always false.
        /// </summary>
        public bool _cutOff()
        {

            return false;
        }

        /// <summary>
        /// The "scrollPane" key yields ContentRenderer. The reference-group key yields this view
        /// only while a reference group exists and the plot area has a renderer; otherwise it
        /// returns null without falling back to the base.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string a)
        {

            if (a == ResourceStrings.LookupString("scrollPane", 58726))
            {

                return ContentRenderer;
            }

            if (a == ResourceStrings.LookupString("referenceGroupElement", 60882))
            {

                if (_referenceGroup != null && ChartOwnerHelper._render(_owner._getLayoutView()._getPlotAreaView()._getDvView()) != null)
                {

                    return this;
                }

                return null;
            }

            return base.queryInterface(a);
        }

        public IGroupNode referenceGroupElement
        {

            get
            {

                return _referenceGroup;
            }
        }

        /// <summary>
        /// Replays ContentRenderer into the reference group between start/endReferenceGroup.
        /// Existing children are removed first, so each flush replaces the old nodes instead of
        /// adding to them. The group is marked dirty before the transform is restored, then
        /// flushed.
        /// </summary>
        public void flush()
        {

            var c = default(RenderState);

            if (_referenceGroup != null)
            {

                var a = ChartOwnerHelper._render(_owner._getLayoutView()._getPlotAreaView()._getDvView());

                if (a != null)
                {

                    a.startReferenceGroup(_referenceGroup);

                    a.beginTransform();

                    StyleBuilder._applyAllStyle(a, _referenceGroup.styleContext);

                    ArrayExtensions.splice<IVisualNode>(_referenceGroup.children, 0, _referenceGroup.children.Count, System.Array.Empty<IVisualNode>());
                    
                    c = new RenderState();
                    
                    ContentRenderer._flush(a, c);
                    
                    _referenceGroup.dirty();
                    
                    a.restoreTransform();
                    
                    a.endReferenceGroup();

                    _referenceGroup.flush();
                }
            }
        }

        /// <summary>
        /// Results are given only for the matching z level. A scrollable view passes points outside
        /// its rectangle (or any point when there is no rectangle) to the base. Other points are
        /// moved into content space: (10,20) with scroll (100,0) becomes (110,20).
        /// </summary>
        public override IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {

            if (_zLevel != b)
            {

                return null;
            }

            var d = _getRectangle();

            if (_canScroll() && (d == null || !d.contains(a)))
            {

                return base._hitTest(a, b, c);
            }

            return HitTestOffset(GeometryFactory.buildPoint(_getScrollX() + a.x, _getScrollY() + a.y), b, c);
        }

        /// <summary>
        /// Every collection is walked in reverse, so the item added last, which is presumably drawn
        /// on top, is tested first.
        /// </summary>
        protected override IHitTestResult HitTestOffset(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {

            var m = default(IHitTestResult);

            var d = ArrayExtensions.reverse<IPlotAddition>(ArrayExtensions.slice<IPlotAddition>(_frontAdditions));

            List<IPlotView> h;

            foreach (var f in d)
            {

                // An addition that is an IRenderable is tested only that way; the
                // ICoordinateSystemLayout check is reached only for additions that are not
                // IRenderable.
                if (f is IRenderable)
                {

                    var g = ((IRenderable)f)._hitTest(a, b, c);

                    if (g != null)
                    {

                        return g;
                    }

                    continue;
                }

                if (f is ICoordinateSystemLayout)
                {

                    var i = ((ICoordinateSystemLayout)f)._hitTest(a, b, c);

                    if (i != null)
                    {

                        return i;
                    }
                }
            }

            // The reversed view list is reused by the three passes below, so front overlays of all
            // views are tested before any plot view itself.
            h = ArrayExtensions.reverse<IPlotView>(ArrayExtensions.slice<IPlotView>(_getPlotViews()));

            foreach (var j in h)
            {

                foreach (var k in ArrayExtensions.reverse<IOverlayItemView>(ArrayExtensions.slice<IOverlayItemView>(j._getOverlayViews())))
                {

                    var l = k;

                    if (l._getOverlayDisplay() != OverlayDisplay.Front) continue;

                    m = l._hitTest(a, b, c);

                    if (m != null)
                    {

                        return m;
                    }
                }
            }

            foreach (var n in h)
            {

                var o = n._hitTest(a, b, c);

                if (o != null)
                {

                    return o;
                }
            }

            foreach (var p in h)
            {

                foreach (var q in ArrayExtensions.reverse<IOverlayItemView>(ArrayExtensions.slice<IOverlayItemView>(p._getOverlayViews())))
                {

                    var r = q;

                    if (r._getOverlayDisplay() != OverlayDisplay.Back) continue;

                    var s = r._hitTest(a, b, c);

                    if (s != null)
                    {

                        return s;
                    }
                }
            }

            foreach (var t in ArrayExtensions.reverse<IPlotAddition>(ArrayExtensions.slice<IPlotAddition>(_backAdditions)))
            {

                if (t is IRenderable)
                {

                    var u = ((IRenderable)t)._hitTest(a, b, c);

                    if (u != null)
                    {

                        return u;
                    }

                    continue;
                }

                if (t is ICoordinateSystemLayout)
                {

                    var v = ((ICoordinateSystemLayout)t)._hitTest(a, b, c);

                    if (v != null)
                    {

                        return v;
                    }
                }
            }

            return base.HitTestOffset(a, b, c);
        }

        /// <summary>
        /// Always false, whatever the coordinates.
        /// </summary>
        public bool _contains(double a, double b)
        {

            return false;
        }

        /// <summary>
        /// Captures this view and the render context for the group callbacks. Both methods do the
        /// same thing: they call DrawBase.
        /// </summary>
        sealed class GroupRenderState
        {

            public CoordinateSystemViewBase<T0> Owner;

            public IRenderContext Context;

            internal void DrawOnCreate(IChartRenderer c)
            {

                Owner.DrawBase(c, Context);
            }

            internal void DrawInGroup(IChartRenderer c)
            {

                Owner.DrawBase(c, Context);
            }
        }

        /// <summary>
        /// Captures the owner and context so ContentRenderer can be flushed from the reference
        /// group's callback.
        /// </summary>
        sealed class FlushState
        {

            public CoordinateSystemViewBase<T0> Owner;

            public IRenderContext Context;

            internal void FlushContent(IChartRenderer c)
            {

                Owner.ContentRenderer._flush(c, Context);
            }
        }

        /// <summary>
        /// Carries the renderer and context for the traversal callback, and caches the delegate so
        /// it is built only once per layout.
        /// </summary>
        sealed class LayoutState
        {

            public CoordinateSystemViewBase<T0> Owner;

            public IChartRenderer Renderer;

            public IRenderContext Context;

            public Handler2<IPlotAddition, IHitItem> Handler;

            /// <summary>
            /// Back and Front additions go to the matching list. An addition with any other display
            /// value goes into neither list and so is never hit-tested, but it is still laid out.
            /// </summary>
            internal void CollectAddition(IPlotAddition e, IHitItem f)
            {

                var g = e._getOverlayDisplay();

                if (g == OverlayDisplay.Back)
                {

                    ArrayExtensions.Append<IPlotAddition>(Owner._backAdditions, new IPlotAddition[] { e });
                }
                else if (g == OverlayDisplay.Front)
                {

                    ArrayExtensions.Append<IPlotAddition>(Owner._frontAdditions, new IPlotAddition[] { e });
                }

                e._layout(Renderer, Context);
            }
        }

        /// <summary>
        /// Pairs a renderer with a render context for the overlay states below.
        /// </summary>
        sealed class RenderContext
        {

            public IChartRenderer Renderer;

            public IRenderContext Context;
        }

        sealed class OverlayDispatchState
        {

            public List<IPlotAddition> Items;

            public CoordinateSystemViewBase<T0>.RenderContext State;

            /// <summary>
            /// Front additions are queued in Items, Back additions are rendered at once, and any
            /// other value is ignored.
            /// </summary>
            internal void Dispatch(IPlotAddition c, IHitItem d)
            {

                var e = c._getOverlayDisplay();

                if (e == OverlayDisplay.Front)
                {

                    ArrayExtensions.Append<IPlotAddition>(Items, new IPlotAddition[] { c });

                    return;
                }

                if (e == OverlayDisplay.Back)
                {

                    c._render(State.Renderer, State.Context);
                }
            }
        }

        sealed class OverlayRoutingState
        {

            public List<IPlotAddition> Items;

            public CoordinateSystemViewBase<T0>.RenderContext State;

            /// <summary>
            /// Same routing as Dispatch: Front is queued in Items, Back is rendered immediately,
            /// and anything else is ignored.
            /// </summary>
            internal void Route(IPlotAddition c, IHitItem d)
            {

                var e = c._getOverlayDisplay();

                if (e == OverlayDisplay.Front)
                {

                    ArrayExtensions.Append<IPlotAddition>(Items, new IPlotAddition[] { c });

                    return;
                }

                if (e == OverlayDisplay.Back)
                {

                    c._render(State.Renderer, State.Context);
                }
            }
        }
    }
}
