/*
 * Draws and hit-tests a list of chart series inside a scrollable panel owned by a
 * coordinate-system view. Its logical size is the panel rectangle divided by the owner's view
 * sizes. When the render context asks for labels, drawing goes through a renderer group that
 * carries the scroll offsets, and later redraws update that group's offsets and flush it rather
 * than building it again. Hit tests try the series first and fall back to the base class.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ScrollableChartPanel : ScrollableItemBase<CoordinateSystemView2>, IAxesView, IView, IInterfaceQueryable, IScrollableView, IBoundable, ILayoutable, ICoordinateSystemLayout, IHitTestable
	{
		/// <summary>
		/// Keeps the caller's list reference rather than a copy, so later changes to that list
		/// affect rendering and hit tests.
		/// </summary>
		private readonly List<ChartSeries4> seriesViews;

		/// <summary>
		/// Set by RenderGroup during label rendering; null before that or when the renderer returns
		/// no group, and then _redraw skips the group update.
		/// </summary>
		private IGroupNode group;

		public ScrollableChartPanel(CoordinateSystemView2 owner, List<ChartSeries4> series) : base(owner)
		{
			seriesViews = series;
			group = null;
		}

		public override ISize _getLogicSize()
		{
            double horizontalSize;
            double verticalSize;
            IRectangle rect = _getRectangle();
            horizontalSize = _owner._getHorizontalViewSize();
            verticalSize = _owner._getVerticalViewSize();
            // For example, a 300 by 100 rectangle with horizontal size 0.5 and vertical size 1
            // gives a logical size of 600 by 100.
            return GeometryFactory.buildSize(rect.width / horizontalSize, rect.height / verticalSize);
		}

		public override bool _canScroll()
		{
            // When the base class forbids scrolling, a fixed result is returned; otherwise the
            // answer depends on whether the owner's horizontal and vertical view sizes match a
            // stored value.
            if ((!base._canScroll() ? 0 : 1) == 0)
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            double horizontalSize;
            double verticalSize;
            horizontalSize = _owner._getHorizontalViewSize();
            verticalSize = _owner._getVerticalViewSize();
            if (horizontalSize == EmbeddedArrays.GetDouble(1))
            {
                return (verticalSize == EmbeddedArrays.GetDouble(1) ? 1 : 0) == EmbeddedArrays.GetInt(0);
            }
            return EmbeddedArrays.GetInt(1) != 0;
		}

		protected override void RenderContent(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
            // Series are drawn in list order, each after the ones before it.
            using (List<ChartSeries4>.Enumerator enumerator = seriesViews.GetEnumerator())
            {
                while ((!enumerator.MoveNext() ? 0 : 1) != 0)
                {
                    enumerator.Current._render(renderer, context);
                }
            }
		}

        protected override void _redraw()
        {
            // The base redraw runs first, and then any existing group gets the current scroll
            // offsets and is flushed.
            base._redraw();
            if (group == null)
            {
                return;
            }

            group.offsetX = _getScrollX();

            group.offsetY = _getScrollY();

            group.flush();
        }

        protected override void __nc1f947181590251bdde34357(IChartRenderer renderer, IRenderContext context)
		{
            IRectangle bounds;
            // Only label rendering goes through a group; every other pass uses the base drawing.
            if (context._renderLabel)
            {
                ISize logicSize = _getLogicSize();
                bounds = GetBoundingRect();
                RenderGroup(renderer, context, bounds, logicSize);
                return;
            }

            base.__nc1f947181590251bdde34357(renderer, context);
		}

		private void RenderGroup(IChartRenderer renderer, IRenderContext context, IRectangle bounds, ISize logicSize)
		{
            var state = new GroupRenderState();
            state.owner = this;
            state.args = context;

            // The group receives the bounds, logical size and current scroll offsets, and it draws
            // its content later through the callback; the state object keeps the panel and context
            // for that call.
            group = renderer.createGroup(ResourceStrings.LookupString("", 61433), null, _transform, bounds, logicSize.width, logicSize.height, _getScrollX(), _getScrollY(), new ChartViewAction(state.RenderGroupContent));

            // With no group available, the same content is drawn through drawGroup instead, and
            // group stays null so _redraw has nothing to flush.
            if (group == null)
            {
                renderer.drawGroup(ResourceStrings.LookupString("", 61433), null, _transform, new ChartViewAction(state.RenderGroupOverlay));
            }
		}

		protected override IHitTestResult HitTestOffset(IPoint2 point, int mode, IPredicate<IHitTestResult> filter)
		{
            if (seriesViews.Count > EmbeddedArrays.GetInt(0))
            {
                // Each series from the reversed sequence is tried in turn, and the first non-null
                // hit is returned at once.
                using (List<ChartSeries4>.Enumerator enumerator = ArrayExtensions.reverse<ChartSeries4>(ArrayExtensions.concat<ChartSeries4>(seriesViews)).GetEnumerator())
                {
                    while ((!enumerator.MoveNext() ? 0 : 1) != 0)
                    {
                        IHitTestResult result = enumerator.Current._hitTest(point, mode, filter);
                        if (result != null)
                        {
                            return result;
                        }
                    }
                }
            }
            // Reached when no series reports a hit or when the count check skips the series.
            return base.HitTestOffset(point, mode, filter);
		}

		/// <summary>
		/// Captures the panel and render context so the renderer can call back after RenderGroup
		/// returns; both callbacks run the same DrawBase call.
		/// </summary>
		private sealed class GroupRenderState
		{
			public ScrollableChartPanel owner;

			public IRenderContext args;

			public GroupRenderState()
			{
			}

			internal void RenderGroupContent(IChartRenderer renderer)
			{
				owner.DrawBase(renderer, args);
			}

			internal void RenderGroupOverlay(IChartRenderer renderer)
			{
				owner.DrawBase(renderer, args);
			}
		}
	}
}
