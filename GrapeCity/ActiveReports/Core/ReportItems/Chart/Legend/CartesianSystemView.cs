/*
 * Lays out, hit-tests and renders a Cartesian coordinate system made of plot views plus a list of
 * horizontal axis views. Axis views are attached on demand by matching an axis option to one of
 * the definition's layout contexts, then reused or built through a queried builder. The call order
 * matters: _resetData resets axis data models, _layoutData creates axis scales before plot views
 * initialize their axes, and LayoutCore sets scale ranges, lays out plots, places axes around them
 * and refills the lazily created orientation view. Rendering draws symbol point backgrounds, then
 * an aligned group with the orientation view and plot list. The alignment shift is computed from
 * the content extent returned by _getBox.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CartesianSystemView<T0> : PlotViewBase2<T0, ICoordinateSystemDefinition, ICartesianSystemRenderable>, ICartesianSystemContainer, ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader, IAxisViewTraverser where T0 : IPlotAreaView
	{
		public CartesianSystemView(T0 a, ICoordinateSystemDefinition b) : base(a, b)
		{
			// Starts empty and grows only when _attachAxisView builds a new horizontal axis view.
			horizontalAxisViewList = new List<IAxisView>();
		}

		public List<IAxisView> _horizontalAxisViews()
		{
			return horizontalAxisViewList;
		}

		public IAxisView _horizontalAxisView()
		{
			return ArrayExtensions.Get<IAxisView>(_horizontalAxisViews(), 0);
		}

		protected IViewCollection GetOrientationView()
		{
			// Created once with horizontal orientation and reused afterwards. LayoutCore clears
			// and refills this same instance on each layout.
			if (orientationView == null)
			{
				orientationView = CreateOrientationView(Orientation.Horizontal);
			}
			return orientationView;
		}

		public void _renderCartesianSystem(IChartRenderer a, IRenderContext b)
		{
		}

		public override void _resetData()
		{
			base._resetData();
			// The delegate is built on first use and stored in a static field, so later calls
			// reuse it.
			ArrayExtensions.forEach<IAxisView>(_horizontalAxisViews(), AxisViewHandlers.resetAction ?? (AxisViewHandlers.resetAction = AxisViewHandlers.Instance.ResetAxisDataModel));
		}

		public override void _layoutData()
		{
			base._layoutData();
			// Scales are created for every horizontal axis before the loop below lets each plot
			// view initialize its axes.
			ArrayExtensions.forEach<IAxisView>(_horizontalAxisViews(), AxisViewHandlers.layoutAction ?? (AxisViewHandlers.layoutAction = AxisViewHandlers.Instance.CreateAxisScale));
			IPlotView[] array = _getPlotViews();
			for (int i = 0; i < array.Length; i++)
			{
				(array[i] as CartesianPlotView2)._initAxis();
			}
		}

		/// <summary>
		/// Finds the layout context whose option is the same object as a, and throws if there is
		/// none. For a horizontal context it returns an existing axis view with that definition
		/// option, or builds and stores a new one. Because matching is by reference, coo._option is
		/// null only when a is null. In that case the first horizontal axis view is returned
		/// instead.
		/// </summary>
		public IAxisView _attachAxisView(IAxis2 a, IPlotDefinition b)
		{
			ILayoutContext coo = FindAxisDefinition(_getDefinition()._axisDefinitions, b, a);
			if (coo == null)
			{
				throw new ChartException2(ErrorCode.chart_mustBeImplementedInNotNullEntity, Array.Empty<object>());
			}
			List<IAxisView> list = new List<IAxisView>();
			// Non-horizontal contexts leave the list empty, so a new view is built on every call
			// and is never stored.
			if (coo._orientation == Orientation.Horizontal)
			{
				DefinitionMatcher matcher = new DefinitionMatcher();
				matcher.Option = coo._option;
				list = ArrayExtensions.filter<IAxisView>(_horizontalAxisViews(), new Func<IAxisView, bool>(matcher.MatchesDefinitionOption));
			}
			if (list.Count > 0)
			{
				return ArrayExtensions.Get<IAxisView>(list, 0);
			}
			IAxisView axisView = null;
			if (coo._option != null)
			{
				axisView = BuildAxisView(this, coo);
				if (axisView != null && coo._orientation == Orientation.Horizontal)
				{
					ArrayExtensions.Append<IAxisView>(horizontalAxisViewList, new IAxisView[]
					{
						axisView
					});
				}
			}
			else if (coo._orientation == Orientation.Horizontal)
			{
				axisView = _horizontalAxisView();
			}
			return axisView;
		}

		/// <summary>
		/// Returns the first layout context whose _option is the very same object as c.
		/// </summary>
		protected ILayoutContext FindAxisDefinition(List<ILayoutContext> a, IPlotDefinition b, IAxis2 c)
		{
			OptionMatcher matcher = new OptionMatcher();
			matcher.Option = c;
			return HashHelper._find<ILayoutContext>(a, new Matcher<ILayoutContext>(matcher.MatchesOption));
		}

		protected IAxisView BuildAxisView(ICoordinateSystemView a, ILayoutContext b)
		{
			// The builder is obtained through queryInterface. When the context does not provide
			// one, no axis view is built and null is returned.
			IAxisViewBuilder builder = b.queryInterface(ResourceStrings.LookupString("", 58613)) as IAxisViewBuilder;
			if (builder != null)
			{
				return builder.buildAxisView(a, b);
			}
			return null;
		}

		protected override ICartesianSystemRenderable CreatePlotListView()
		{
			return new CartesianSystemRenderer(this);
		}

		/// <summary>
		/// Unions the rectangles of symbol data points, the bounding rectangles of their overlay
		/// items, and the bounds of visible horizontal axis labels. Returns null when nothing
		/// contributes a rectangle.
		/// </summary>
		public IRectangle _getBox()
		{
			IRectangle a = null;
			IPlotView[] plotViews = _getPlotViews();
			for (int i = 0; i < plotViews.Length; i++)
			{
				foreach (IPointView2 pointView in plotViews[i]._getPointViews())
				{
					// Point views that are not symbol data points add nothing to the box.
					SymbolDataPoint point = pointView as SymbolDataPoint;
					if (point == null)
					{
						continue;
					}
					IRectangle rectangle = point._getRect();
					if (rectangle != null)
					{
						a = a == null ? rectangle : RectangleHelper._unionOfRectangles(new IRectangle[]
						{
							a,
							rectangle
						});
					}
					foreach (IOverlayView3 overlayView in point._overlayItemViews())
					{
						IBoundingRectangleProvider2 provider = overlayView.queryInterface(ResourceStrings.LookupString("", 60345)) as IBoundingRectangleProvider2;
						if (provider != null)
						{
							rectangle = provider._getBoundingRectangle();
							if (rectangle != null)
							{
								a = a == null ? rectangle : RectangleHelper._unionOfRectangles(new IRectangle[]
								{
									a,
									rectangle
								});
							}
						}
					}
				}
			}
			foreach (IAxisView axisView in _horizontalAxisViews())
			{
				foreach (IAxisLabelView labelView in axisView._labelViews())
				{
					if (labelView._isVisible())
					{
						RotatedRectangle rotatedRectangle = labelView._getRotatedRectangle() as RotatedRectangle;
						// The four corner coordinates of the rotated label are reduced to left,
						// right, top and bottom values. These give an axis-aligned rectangle that
						// can be unioned.
						double left = MathHelper.huz(rotatedRectangle.leftTop.x, rotatedRectangle.rightTop.x, rotatedRectangle.rightBottom.x, rotatedRectangle.leftBottom.x);
						double right = MathHelper.huw(rotatedRectangle.leftTop.x, rotatedRectangle.rightTop.x, rotatedRectangle.rightBottom.x, rotatedRectangle.leftBottom.x);
						double top = MathHelper.huz(rotatedRectangle.leftTop.y, rotatedRectangle.rightTop.y, rotatedRectangle.rightBottom.y, rotatedRectangle.leftBottom.y);
						double bottom = MathHelper.huw(rotatedRectangle.leftTop.y, rotatedRectangle.rightTop.y, rotatedRectangle.rightBottom.y, rotatedRectangle.leftBottom.y);
						IRectangle labelRectangle = GeometryFactory.buildRectangle(left, top, right - left, bottom - top);
						a = a == null ? labelRectangle : RectangleHelper._unionOfRectangles(new IRectangle[]
						{
							a,
							labelRectangle
						});
					}
				}
			}
			return a;
		}

		/// <summary>
		/// Each offset moves the content box so its chosen edge or center lines up with this view's
		/// rectangle. For example, with HAlign.Left, a rectangle left of 10 and a box left of 25
		/// give an offset of -15. An unset alignment leaves its offset at 0.
		/// </summary>
		private ITransformMatrix GetAlignmentTransform()
		{
			IRectangle box = _getBox();
			if (box != null)
			{
				double horizontalOffset = 0.0;
				double verticalOffset = 0.0;
				HAlign? hAlign = definition._hAlign;
				if (hAlign.HasValue)
				{
					switch (hAlign.GetValueOrDefault())
					{
					case HAlign.Left:
						horizontalOffset = _rectangle().left - box.left;
						break;
					case HAlign.Right:
						horizontalOffset = _rectangle().right - box.right;
						break;
					case HAlign.Center:
						horizontalOffset = _rectangle().center.x - box.center.x;
						break;
					}
				}
				VAlign? vAlign = definition._vAlign;
				if (vAlign.HasValue)
				{
					switch (vAlign.GetValueOrDefault())
					{
					case VAlign.Top:
						verticalOffset = _rectangle().top - box.top;
						break;
					case VAlign.Bottom:
						verticalOffset = _rectangle().bottom - box.bottom;
						break;
					case VAlign.Middle:
						verticalOffset = _rectangle().center.y - box.center.y;
						break;
					}
				}
				// With no box, or with both offsets zero, null is returned and drawGroup receives
				// no transform.
				if (horizontalOffset != 0.0 || verticalOffset != 0.0)
				{
					ITransformMatrix transform = new Matrix2D(null);
					transform.translate(horizontalOffset, verticalOffset);
					return transform;
				}
			}
			return null;
		}

		protected override void LayoutCore(IChartRenderer a, IRectangle b, IRenderContext c)
		{
			AxisViewAdder adder = new AxisViewAdder();
			adder.View = GetOrientationView();
			// When scrolling, the scale covers only one view's worth of the width. For example, a
			// width of 600 and a view size of 3 give a range from b.left to b.left + 200. Without
			// scrolling, the divisor of 1 keeps the full width.
			double num = adder.View._canScroll() ? this._getHorizontalViewSize() : 1.0;
			foreach (IAxisView axisView in _horizontalAxisViews())
			{
				axisView._scaleModel._setRange(new List<double>
				{
					b.left,
					b.left + b.width / num
				});
			}
			base.LayoutCore(a, b, c);
			IPlotView[] plotViews = _getPlotViews();
			IRectangle box = null;
			// Each pass widens box with one more plot rectangle and lays out every axis again. The
			// final layout of each axis therefore uses the union of all plot rectangles.
			for (int i = 0; i < plotViews.Length; i++)
			{
				IRectangle plotRectangle = plotViews[i]._rectangle().clone();
				box = box != null ? RectangleHelper._unionOfRectangles(new IRectangle[]
				{
					box,
					plotRectangle
				}) : plotRectangle;
				foreach (IAxisView axisView in _horizontalAxisViews())
				{
					IRectangle axisRectangle = box.clone();
					// Height comes from measuring the axis at the plot's width and the full
					// available height. The top is then set so position 2 sits directly above the
					// box and position 1 directly below it.
					ISize size = axisView._measure(a, GeometryFactory.buildSize(plotRectangle.width, b.height))._size;
					axisRectangle.height = size.height;
					if ((int)axisView.position == 2)
					{
						axisRectangle.top = box.top - axisRectangle.height;
						// The content box is exposed on the context only while the axis lays out,
						// and is reset to null right after.
						c._lineCartesianCoordinateSystemContent = box.clone();
						axisView._layout(a, axisRectangle, c);
						c._lineCartesianCoordinateSystemContent = null;
						continue;
					}
					if ((int)axisView.position == 1)
					{
						axisRectangle.top = box.bottom;
						c._lineCartesianCoordinateSystemContent = box.clone();
						axisView._layout(a, axisRectangle, c);
						c._lineCartesianCoordinateSystemContent = null;
					}
				}
			}
			// The orientation view is emptied and refilled with the axes whose position is
			// nonzero, then laid out over the whole area b.
			adder.View._clear();
			ArrayExtensions.forEach<IAxisView>(ArrayExtensions.filter<IAxisView>(_horizontalAxisViews(), AxisViewHandlers.positionedFilter ?? (AxisViewHandlers.positionedFilter = AxisViewHandlers.Instance.HasPosition)), new Action<IAxisView>(adder.AddToView));
			adder.View._layout(a, b, c);
		}

		public override IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
		{
			// Hits are reported only for this view's z level. The base views are tested first,
			// then the orientation view.
			if (_zLevel != b)
			{
				return null;
			}
			IHitTestResult cup = base._hitTest(a, b, c);
			if (cup != null)
			{
				return cup;
			}
			cup = GetOrientationView()._hitTest(a, b, c);
			if (cup != null)
			{
				return cup;
			}
			return null;
		}

		protected override void RenderOverlay(IChartRenderer a, IRenderContext b)
		{
			RenderContext context = new RenderContext();
			context.Canvas = a;
			context.Owner = this;
			context.Context = b;
			// Point backgrounds are skipped during a label pass. Otherwise they are drawn between
			// beginTransform and restoreTransform, outside the aligned group.
			if (!context.Context._renderLabel)
			{
				context.Canvas.beginTransform();
				IPlotView[] plotViews = _getPlotViews();
				for (int i = 0; i < plotViews.Length; i++)
				{
					Handler2<IPointView2, IHitItem> traverser = context.backgroundTraverser ?? (context.backgroundTraverser = new Handler2<IPointView2, IHitItem>(context.RenderBackgroundPoint));
					plotViews[i]._traversePointView<IHitItem>(traverser, null);
				}
				context.Canvas.restoreTransform();
			}
			// The alignment transform from GetAlignmentTransform applies to the group that draws
			// the orientation view and then the plot list.
			context.Canvas.drawGroup(null, null, this.GetAlignmentTransform(), new ChartViewAction(context.RenderOverlay));
		}

		protected IViewCollection CreateOrientationView(Orientation a)
		{
			return new dye(this, a);
		}

		/// <summary>
		/// Scrolling is possible only when both the plot list and the orientation view can scroll.
		/// </summary>
		public bool _canScroll()
		{
			if (!plotListView._canScroll())
			{
				return false;
			}
			if (!GetOrientationView()._canScroll())
			{
				return false;
			}
			return true;
		}

		public void _scrollTo(double a, double b)
		{
			// The same offsets go to both parts so plots and axes stay in step.
			plotListView._scrollTo(a, b);
			GetOrientationView()._scrollTo(a, b);
		}

		public void _traverseAxisView<TContext>(Handler2<IAxisView, TContext> a, TContext b) where TContext : IHitItem
		{
			TraverseHelpers._traverseArrayWithTraverseContext<IAxisView, IAxisView, TContext>(a, _horizontalAxisViews(), b, false);
		}

		private readonly List<IAxisView> horizontalAxisViewList;

		private IViewCollection orientationView;

		/// <summary>
		/// A single shared instance supplies the methods that are wrapped into the static delegate
		/// fields the first time each is needed.
		/// </summary>
		[Serializable]
		private sealed class AxisViewHandlers
		{
			public static readonly CartesianSystemView<T0>.AxisViewHandlers Instance = new CartesianSystemView<T0>.AxisViewHandlers();

			internal void ResetAxisDataModel(IAxisView a)
			{
				a._resetAxisDataModel();
			}

			internal void CreateAxisScale(IAxisView a)
			{
				a._createAxisScale();
			}

			internal bool HasPosition(IAxisView a)
			{
				// Position 0 marks an axis without a position, and LayoutCore leaves it out of the
				// orientation view.
				return a.position != 0;
			}

			public static Action<IAxisView> resetAction;

			public static Action<IAxisView> layoutAction;

			public static Func<IAxisView, bool> positionedFilter;
		}

		private sealed class OptionMatcher
		{
			internal bool MatchesOption(ILayoutContext b)
			{
				// Casting both sides to object forces reference comparison, so any overloaded
				// equality is not used.
				return (object)b._option == (object)this.Option;
			}

			public IAxis2 Option;
		}

		private sealed class AxisViewAdder
		{
			internal void AddToView(IAxisView b)
			{
				this.View._add(b);
			}

			public IViewCollection View;
		}

		/// <summary>
		/// Holds the canvas, context and owner for the background traversal and the group callback.
		/// The traversal delegate is cached per instance.
		/// </summary>
		private sealed class RenderContext
		{
			internal void RenderBackgroundPoint(IPointView2 e, IHitItem f)
			{
				SymbolDataPoint point = e as SymbolDataPoint;
				if (point != null)
				{
					point._renderBackground(this.Canvas, this.Context);
				}
			}

			internal void RenderOverlay(IChartRenderer e)
			{
				this.Owner.GetOrientationView()._render(e, this.Context);
				this.Owner.plotListView._render(e, this.Context);
			}

			public IChartRenderer Canvas;

			public IRenderContext Context;

			public CartesianSystemView<T0> Owner;

			public Handler2<IPointView2, IHitItem> backgroundTraverser;
		}

		private sealed class DefinitionMatcher
		{
			internal bool MatchesDefinitionOption(IAxisView b)
			{
				// Compares by reference, like OptionMatcher, but against the option in each axis
				// view's own definition.
				return (object)b._getDefinition()._option == (object)this.Option;
			}

			public IAxis2 Option;
		}
	}
}
