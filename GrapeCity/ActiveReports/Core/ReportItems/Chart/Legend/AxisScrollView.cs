/*
 * Holds the axis views of one coordinate system along a given orientation and presents them as a
 * scrollable region. Axes are registered with _add, drawn in insertion order by RenderContent and
 * hit-tested newest first. When the render context asks for labels, the content is drawn inside a
 * renderer group whose logical size comes from _getLogicSize and whose offsets track the scroll
 * position. _redraw later pushes new scroll offsets into that stored group and flushes it. Whether
 * scrolling is possible, and the logical size, both depend on the owner's horizontal and vertical
 * view sizes.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AxisScrollView : ScrollableItemBase<ICoordinateSystemView>, IViewCollection, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable
	{
		/// <summary>
		/// Chooses which of the owner's view sizes governs scrolling and logical size for most
		/// definition types.
		/// </summary>
		private readonly Orientation orientation;

		private readonly List<IAxisView> axisViews;

		/// <summary>
		/// Set by DrawGroup; stays null until then, and is null after a renderer that returns no
		/// group.
		/// </summary>
		private IGroupNode group;

		public Orientation _axisOrientation()
		{
			return orientation;
		}

		public ICoordinateSystemView _coordinateSystemView()
		{
			return _owner;
		}

		public List<IAxisView> _axisViews()
		{
			return axisViews;
		}

		public AxisScrollView(ICoordinateSystemView owner, Orientation axisOrientation) : base(owner)
		{
			orientation = axisOrientation;
			axisViews = new List<IAxisView>();
		}

		/// <summary>
		/// When the base refuses, the answer comes from a fixed embedded value. For one definition
		/// type both view sizes are compared against the same embedded value; otherwise only the
		/// size along this axis's orientation is compared.
		/// </summary>
		public override bool _canScroll()
		{
			if (!base._canScroll())
			{
				return EmbeddedArrays.GetInt(0) != 0;
			}
			ICoordinateSystemView view = _coordinateSystemView();
			double horizontalSize = view._getHorizontalViewSize();
			double verticalSize = view._getVerticalViewSize();
			if (view._getDefinition()._getType() == ResourceStrings.LookupString("㌰", 62753))
			{
				if (horizontalSize == EmbeddedArrays.GetDouble(1))
				{
					return (verticalSize == EmbeddedArrays.GetDouble(1) ? 1 : 0) == EmbeddedArrays.GetInt(0);
				}
				return EmbeddedArrays.GetInt(1) != 0;
			}
			if (_axisOrientation() == Orientation.Horizontal)
			{
				return (horizontalSize == EmbeddedArrays.GetDouble(1) ? 1 : 0) == EmbeddedArrays.GetInt(0);
			}
			return (verticalSize == EmbeddedArrays.GetDouble(1) ? 1 : 0) == EmbeddedArrays.GetInt(0);
		}

		public void _add(IAxisView axisView)
		{
			ArrayExtensions.Append(axisViews, new[] { axisView });
		}

		public void _clear()
		{
			ArrayExtensions.splice(axisViews, EmbeddedArrays.GetInt(0), null, Array.Empty<IAxisView>());
		}

		protected override void RenderContent(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
		{
			List<IAxisView> views = _axisViews();
			for (int index = EmbeddedArrays.GetInt(0); index < views.Count; index += EmbeddedArrays.GetInt(1))
			{
				ArrayExtensions.Get(views, index)._render(renderer, context);
			}
		}

		/// <summary>
		/// Scales the visible rectangle by the inverse of the view size, e.g. width 300 with
		/// horizontal view size 0.5 gives logical width 600. For one definition type only the
		/// dimension matching the orientation is scaled.
		/// </summary>
		public override ISize _getLogicSize()
		{
			IRectangle rectangle = _getRectangle();
			ICoordinateSystemView view = _coordinateSystemView();
			double horizontalSize = view._getHorizontalViewSize();
			double verticalSize = view._getVerticalViewSize();
			if (view._getDefinition()._getType() == ResourceStrings.LookupString("瀀", 58014))
			{
				if (_axisOrientation() == Orientation.Horizontal)
				{
					return GeometryFactory.buildSize(rectangle.width / horizontalSize, rectangle.height);
				}
				return GeometryFactory.buildSize(rectangle.width, rectangle.height / verticalSize);
			}
			return GeometryFactory.buildSize(rectangle.width / horizontalSize, rectangle.height / verticalSize);
		}

		/// <summary>
		/// Moves the existing group to the current scroll position and flushes it, so scrolling
		/// needs no full rebuild; does nothing before DrawGroup has created a group.
		/// </summary>
		protected override void _redraw()
		{
			base._redraw();
			if (group != null)
			{
				group.offsetX = _getScrollX();
				group.offsetY = _getScrollY();
				group.flush();
			}
		}

		/// <summary>
		/// Only label rendering goes through the group path; every other context falls back to the
		/// base implementation.
		/// </summary>
		protected override void __nc1f947181590251bdde34357(IChartRenderer renderer, IRenderContext context)
		{
			if (context._renderLabel)
			{
				ISize logicSize = _getLogicSize();
				IRectangle bounds = GetBoundingRect();
				DrawGroup(renderer, context, bounds, logicSize);
				return;
			}
			base.__nc1f947181590251bdde34357(renderer, context);
		}

		/// <summary>
		/// The stored group receives the bounds, logical size and current scroll offsets; if the
		/// renderer returns none, drawGroup is used instead without bounds, size or offsets, and
		/// _redraw later has nothing to update.
		/// </summary>
		private void DrawGroup(IChartRenderer renderer, IRenderContext context, IRectangle bounds, ISize logicSize)
		{
			GroupDrawState state = new GroupDrawState();
			state.View = this;
			state.Context = context;
			group = renderer.createGroup(ResourceStrings.LookupString("㍤", 63618), null, _transform, bounds, logicSize.width, logicSize.height, _getScrollX(), _getScrollY(), new ChartViewAction(state.OnCreateGroup));
			if (group == null)
			{
				renderer.drawGroup(ResourceStrings.LookupString("㍤", 63618), null, _transform, new ChartViewAction(state.OnDrawGroup));
			}
		}

		/// <summary>
		/// Axes are tried in reverse of the order RenderContent draws them, so the one drawn last
		/// answers first; the first non-null result wins, and the base is consulted only when no
		/// axis matches.
		/// </summary>
		protected override IHitTestResult HitTestOffset(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
		{
			List<IAxisView> views = _axisViews();
			if (views.Count > EmbeddedArrays.GetInt(0))
			{
				using (List<IAxisView>.Enumerator enumerator = ArrayExtensions.reverse(ArrayExtensions.concat(views)).GetEnumerator())
				{
					while ((enumerator.MoveNext() ? 1 : 0) != 0)
					{
						IHitTestResult result = enumerator.Current._hitTest(point, tolerance, filter);
						if (result == null)
						{
							continue;
						}
						return result;
					}
				}
			}
			return base.HitTestOffset(point, tolerance, filter);
		}

		/// <summary>
		/// Captures the view and render context for the renderer callbacks; both callbacks draw the
		/// same base content.
		/// </summary>
		private sealed class GroupDrawState
		{
			public AxisScrollView View;

			public IRenderContext Context;

			internal void OnCreateGroup(IChartRenderer renderer)
			{
				View.DrawBase(renderer, Context);
			}

			internal void OnDrawGroup(IChartRenderer renderer)
			{
				View.DrawBase(renderer, Context);
			}
		}
	}
}
