/*
 * Provides scrollable legend items, animation caches that record a view's visibility and point
 * arrays, and a polygon shape drawn from point arrays. A scrollable item keeps scroll offsets, and
 * each layout resets them to zero. When the item can scroll, rendering draws a clipping group over
 * its rectangle and, inside it, a scroll group sized to the logical size and offset by the scroll
 * values, whose content is the base overlay. _scrollTo updates the offsets and pushes them onto
 * the live scroll group, and hit testing shifts points inside the rectangle by the same offsets.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class ScrollableItemBase<T0> : BoundedChartItem<T0>, IScrollableView, IView, IInterfaceQueryable, IBoundable, ILayoutable where T0 : IView
	{
		private double scrollX;

		private double scrollY;

		/// <summary>
		/// Set by DrawScrollGroup. It stays null before the first scrollable draw, or if the
		/// renderer returns null, and then _redraw does nothing.
		/// </summary>
		private IGroupNode scrollGroup;

		/// <summary>
		/// Logical content size, passed as the scroll group's width and height, as opposed to the
		/// visible bounds.
		/// </summary>
		public abstract ISize _getLogicSize();

		public ScrollableItemBase(T0 view) : base(view)
		{
			this.scrollX = 0;
			this.scrollY = 0;
		}

		public virtual bool _canScroll()
		{
			return true;
		}

		/// <summary>
		/// Moves the already created group to the current offsets and flushes it, without
		/// rebuilding the item's drawing.
		/// </summary>
		protected virtual void _redraw()
		{
			if (this.scrollGroup != null)
			{
				this.scrollGroup.offsetX = this.scrollX;
				this.scrollGroup.offsetY = this.scrollY;
				this.scrollGroup.flush();
			}
		}

		protected IRectangle GetBoundingRect()
		{
			return this._getRectangle();
		}

		protected override void ApplyLayout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
		{
			base.ApplyLayout(renderer, rectangle, context);
			// Each new layout starts at the origin, so offsets from an earlier rectangle are not
			// kept.
			this.scrollX = 0;
			this.scrollY = 0;
		}

		protected virtual void DrawScrollGroup(IChartRenderer renderer, IRenderContext context)
		{
			var logicSize = this._getLogicSize();
			var bounds = this.GetBoundingRect();
			this.scrollGroup = renderer.createGroup(ResourceStrings.LookupString("", 60964), null, this._transform, bounds, logicSize.width, logicSize.height, this.scrollX, this.scrollY, new ChartViewAction(groupRenderer => { this.DrawBase(groupRenderer, context); }));
			// If the renderer cannot create a scroll group, the content is drawn as a plain group
			// without offsets, and later scrolling has no visible effect.
			if (this.scrollGroup == null)
			{
				renderer.drawGroup(ResourceStrings.LookupString("", 60964), null, this._transform, new ChartViewAction(groupRenderer => { this.DrawBase(groupRenderer, context); }));
			}
		}

		protected virtual void DrawScrolled(IChartRenderer renderer, IRenderContext context)
		{
			this.DrawBase(renderer, context);
		}

		protected void DrawBase(IChartRenderer renderer, IRenderContext context)
		{
			base.RenderOverlay(renderer, context);
		}

		/// <summary>
		/// Scrollable items get an outer group clipped to a rectangle region built from
		/// _getRectangle, with the scroll group inside it. Other items draw their overlay directly
		/// through DrawScrolled.
		/// </summary>
		protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context)
		{
			if (this._canScroll())
			{
				var rectangle = this._getRectangle();
				var region = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(rectangle.left, rectangle.top, rectangle.width, rectangle.height);
				renderer.drawGroup(ResourceStrings.LookupString("", 58221), region, null, new ChartViewAction(groupRenderer => { this.DrawScrollGroup(groupRenderer, context); }));
			}
			else
			{
				this.DrawScrolled(renderer, context);
			}
		}

		/// <summary>
		/// Left empty so the overlay is drawn only through DrawBase, inside whichever group the
		/// method above chose.
		/// </summary>
		protected override void RenderOverlay(IChartRenderer renderer, IRenderContext context)
		{
		}

		public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
		{
			if (this._zLevel != zLevel)
			{
				return null;
			}

			var rectangle = this._getRectangle();
			if (rectangle != null)
			{
				if (rectangle.contains(point))
				{
					// For example, with scroll (0, 40), a point at (10, 5) is tested against the
					// content at (10, 45).
					return this.HitTestOffset(GeometryFactory.buildPoint(this.scrollX + point.x, this.scrollY + point.y), zLevel, filter);
				}
			}

			// Points outside the rectangle, or any point when there is no rectangle, are tested
			// without shifting.
			return base._hitTest(point, zLevel, filter);
		}

		protected virtual IHitTestResult HitTestOffset(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
		{
			return base._hitTest(point, zLevel, filter);
		}

		public double _getScrollX()
		{
			return this.scrollX;
		}

		public double _getScrollY()
		{
			return this.scrollY;
		}

		public void _scrollTo(double x, double y)
		{
			var changed = false;
			// Requests to a non-scrollable item are ignored, and its offsets stay unchanged.
			if (!this._canScroll())
			{
				return ;
			}

			if (this.scrollX != x)
			{
				this.scrollX = x;
				changed = true;
			}

			if (this.scrollY != y)
			{
				this.scrollY = y;
				changed = true;
			}

			// Setting the same values again skips the flush.
			if (changed)
			{
				this._redraw();
			}
		}
	}

	/// <summary>
	/// Animation cache that records whether the view was visible; this is set only in the
	/// constructor. By default equalsWith returns false, so every comparison reports a difference,
	/// and _assign does nothing.
	/// </summary>
	internal class VisibilityItem<T0> : IAnimationCache, IEqualityChecker<IAnimationCache> where T0 : IIdentifiableView
	{
		protected readonly T0 source;

		private bool isVisible;

		public VisibilityItem(T0 view)
		{
			this.source = view;
			this._isVisible = view._isVisible();
		}

		public bool _isVisible
		{
			get
			{
				return this.isVisible;
			}

			private set
			{
				this.isVisible = value;
			}
		}

		public virtual void _assign(IAnimationCache other)
		{
		}

		public virtual bool equalsWith(IAnimationCache other)
		{
			return false;
		}
	}

	internal abstract class PointSeriesBase<T0> : VisibilityItem<T0>, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache> where T0 : IPointView2
	{
		private List<double> xs;

		private List<double> ys;

		public PointSeriesBase(T0 view) : base(view)
		{
			// A null array from the view becomes an empty list, so the getters do not return null.
			this.xs = view._getXs() != null ? ArrayExtensions.slice<double>(view._getXs()) : new List<double>();
			this.ys = view._getYs() != null ? ArrayExtensions.slice<double>(view._getYs()) : new List<double>();
		}

		public List<double> _getXs()
		{
			return this.xs;
		}

		public void _setXs(List<double> values)
		{
			this.xs = ArrayExtensions.slice<double>(values);
		}

		public List<double> _getYs()
		{
			return this.ys;
		}

		public void _setYs(List<double> values)
		{
			this.ys = ArrayExtensions.slice<double>(values);
		}

		public override void _assign(IAnimationCache other)
		{
			// Caches that are not point-array caches are ignored, and the current arrays are kept.
			if (other is IPointArrayCache)
			{
				var cache = other as IPointArrayCache;
				this.xs = ArrayExtensions.slice<double>(cache._getXs());
				this.ys = ArrayExtensions.slice<double>(cache._getYs());
			}
		}

		public override bool equalsWith(IAnimationCache other)
		{
			if (other is IPointArrayCache)
			{
				var cache = other as IPointArrayCache;
				// Equal only when both xs and ys match through the nullable-double array comparer.
				// Any other cache type is unequal.
				if (NullableDoubleEqualityComparer._numberArrayEqualityComparer._equalsWith(this.xs, cache._getXs()))
				{
					return NullableDoubleEqualityComparer._numberArrayEqualityComparer._equalsWith(this.ys, cache._getYs());
				}
			}

			return false;
		}
	}

	/// <summary>
	/// Polygon that stores the given lists without slicing them and takes its style from the
	/// provider.
	/// </summary>
	internal class PolygonShape2 : IPointArrayShape, IShapeDrawer, IStyleProvider
	{
		private readonly IStyleProvider styleProvider;

		private readonly List<double> xs;

		private readonly List<double> ys;

		public PolygonShape2(IStyleProvider styleProvider, List<double> xs, List<double> ys)
		{
			this.styleProvider = styleProvider;
			this.xs = xs;
			this.ys = ys;
		}

		public List<double> _getXs()
		{
			return xs;
		}

		public List<double> _getYs()
		{
			return ys;
		}

		public IStyle2 _getStyle(IRenderContext context)
		{
			return styleProvider._getStyle(context);
		}

		public void _drawShape(IChartRenderer renderer, IRenderContext context)
		{
			// The style is cleared before the shape's own style is applied, and drawing is wrapped
			// in begin and restore transform calls.
			renderer.beginTransform();
			StyleBuilder._clearStyle(renderer);
			StyleBuilder._applyStyle(renderer, this._getStyle(context));
			renderer.drawPolygon(xs, ys, null, null);
			renderer.restoreTransform();
		}
	}
}
