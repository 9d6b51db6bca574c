/*
 * Abstract base for a Cartesian coordinate-system view that keeps one list of axis views per
 * orientation and drives data reset, layout, rendering, scrolling and hit testing over them. It
 * builds one axes collection per orientation on first use, and rendering, scrolling and hit
 * testing all go through those collections. _layoutData runs the base layout, applies axis
 * additionals, creates axis scales, lets each plot view initialise its axes and then adjusts axis
 * origins. LayoutCore replaces the scroll container on each layout and creates one only when
 * _canScroll allows it. RenderOverlay draws plot content, then the axes, then the base overlay.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Pipeline;
using GrapeCity.DataVisualization.QueryableDataTree.FilterExpression;
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

	internal abstract class CartesianPlotView<TArgument> : PolarCoordinateSystemBase<TArgument, ICoordinateSystemDefinition, ICartesianSystemRendering>, ICartesianCoordinateSystemView, ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader, IAxisViewTraverser, IScrollOffset where TArgument : IPlotAreaView
	{
		/// <summary>
		/// Scroll container for the current layout; it stays null when nothing can scroll and is
		/// disposed both on relayout and in dispose.
		/// </summary>
		private IScrollable _scroller;
		/// <summary>
		/// Returned by reference from _getHorizontalAxisViews, so callers share this list; index 0
		/// is the axis that AdjustAxisOrigins pairs with every vertical axis.
		/// </summary>
		private readonly List<IAxisView> horizontalAxisViews;
		/// <summary>
		/// Returned by reference from _getVerticalAxisViews; index 0 is the axis that
		/// AdjustAxisOrigins pairs with every horizontal axis.
		/// </summary>
		private readonly List<IAxisView> verticalAxisViews;
		/// <summary>
		/// Built on the first call to _horizontalAxesView and reused after that.
		/// </summary>
		private IViewCollection horizontalAxesView;
		private IViewCollection verticalAxesView;
		/// <summary>
		/// Passed to the scroll container when it is created; set to true in the constructor and
		/// changeable by derived classes before the next layout.
		/// </summary>
		protected bool horizontalScrollable;
		protected bool verticalScrollable;
		private BarClusterTracker barExtension;

		/// <summary>
		/// Fallback used by ResolveLayoutBuilder when no registered layout policy matches this
		/// view.
		/// </summary>
		protected abstract ICoordinateSystemLayoutPolicy CreateDefaultLayoutPolicy();

		public CartesianPlotView(TArgument owner, ICoordinateSystemDefinition coordinateSystemDefinition) : base(owner, coordinateSystemDefinition)
		{
			this._barExtension = null;
			this.horizontalAxisViews = new List<IAxisView>();
			this.verticalAxisViews = new List<IAxisView>();
			this.horizontalScrollable = true;
			this.verticalScrollable = true;
		}

		public BarClusterTracker _barExtension
		{
			get
			{
				return this.barExtension;
			}
			set
			{
				this.barExtension = value;
			}
		}

		/// <summary>
		/// Returns null on an empty list; AdjustAxisOrigins uses that null to skip adjusting
		/// vertical axes.
		/// </summary>
		protected IAxisView GetFirstHorizontalAxisView()
		{
			List<IAxisView> list = this._getHorizontalAxisViews();
			if (list.Count > 0)
			{
				return list[0];
			}
			return null;
		}

		protected IAxisView GetFirstVerticalAxisView()
		{
			List<IAxisView> list = this._getVerticalAxisViews();
			if (list.Count > 0)
			{
				return list[0];
			}
			return null;
		}

		/// <summary>
		/// Lazily creates the horizontal axes collection, so later rendering, scrolling and hit
		/// testing all act on the same instance.
		/// </summary>
		public IViewCollection _horizontalAxesView()
		{
			if (this.horizontalAxesView == null)
			{
				this.horizontalAxesView = this.CreateAxesView(Orientation.Horizontal);
			}
			return this.horizontalAxesView;
		}

		public IViewCollection _verticalAxesView()
		{
			if (this.verticalAxesView == null)
			{
				this.verticalAxesView = this.CreateAxesView(Orientation.Vertical);
			}
			return this.verticalAxesView;
		}

		/// <summary>
		/// Asks the built-in layout builder collection first, passing the plot area plugins and the
		/// plugin collection; only when it returns null is the subclass default used.
		/// </summary>
		protected ICoordinateSystemLayoutPolicy ResolveLayoutBuilder()
		{
			ICoordinateSystemLayoutPolicy result;
			if ((result = CoordinateSystemLayoutCollection._defaultBuildInCoordinateSystemLayoutBuilderCollection()._coordinateSystemLayoutPolicy(this, this.definition._getPlotAreaOption().plugins, this.definition._pluginCollection)) == null)
			{
				result = this.CreateDefaultLayoutPolicy();
			}
			return result;
		}


		/// <summary>
		/// Reads the scroll flags when it is called, so changes to them take effect at the next
		/// layout.
		/// </summary>
		protected virtual IScrollable CreateScrollContainer()
		{
			return new ScrollableCartesianView<ICartesianCoordinateSystemView>(this, this.horizontalScrollable, this.verticalScrollable);
		}

		protected override ICartesianSystemRendering CreatePlotListView()
		{
			return new CartesianSystemRenderer2(this);
		}

		public virtual void _renderCartesianSystem(IChartRenderer canvas, IRenderContext renderContext)
		{
		}

		/// <summary>
		/// In a label pass the plot content is skipped, but axes and the base overlay are drawn in
		/// both passes, with axes on top of the plot content.
		/// </summary>
		protected override void RenderOverlay(IChartRenderer canvas, IRenderContext renderContext)
		{
			if (!renderContext._renderLabel)
			{
				this.plotListView._renderCartesianSystem(canvas, renderContext);
			}
			this.RenderAxisViews(canvas, renderContext);
			base.RenderOverlay(canvas, renderContext);
		}

		protected void RenderAxisViews(IChartRenderer canvas, IRenderContext renderContext)
		{
			this._horizontalAxesView()._render(canvas, renderContext);
			this._verticalAxesView()._render(canvas, renderContext);
		}

		protected void ApplyFillStyle(IChartRenderer canvas)
		{
			ChartStyleConverter._copyFillStyleFromStyleOption(canvas, this.definition._getPlotAreaOption().innerPlotAreaStyle);
		}

		/// <summary>
		/// If the inner plot area style sets no stroke, the default style colour is applied so a
		/// line is always set.
		/// </summary>
		protected void ApplyLineStyle(IChartRenderer canvas)
		{
			ChartStyleConverter._copyLineStyleFromStyleOption(canvas, this.definition._getPlotAreaOption().innerPlotAreaStyle);
			if (canvas.stroke == null)
			{
				StyleBuilder._applyStroke(canvas, ChartColor._defaultStyleColor());
			}
		}

		/// <summary>
		/// Looks up the builder by interface name on the layout context and returns null when the
		/// context does not provide one.
		/// </summary>
		protected virtual IAxisView BuildAxisView(ICoordinateSystemView builder, ILayoutContext coordinateSystemAxes)
		{
			IAxisViewBuilder axisViewBuilder = coordinateSystemAxes.queryInterface("ICoordinateSystemAxesAccessor") as IAxisViewBuilder;
			if (axisViewBuilder != null)
			{
				return axisViewBuilder.buildAxisView(builder, coordinateSystemAxes);
			}
			return null;
		}

		protected IViewCollection CreateAxesView(DataVisualization.Chart.Orientation orientation)
		{
			return new BinaryExternalAxesView(this, orientation);
		}


		/// <summary>
		/// Clears the bar cluster groups found for this view, then resets every axis data model,
		/// horizontal axes first.
		/// </summary>
		public override void _resetData()
		{
			BarClusterTracker barExtension = BarClusterTracker._barExtension(this);
			if (barExtension != null)
			{
				barExtension._resetClusterGroups();
			}
			ArrayExtensions.forEach<IAxisView>(this._getHorizontalAxisViews(), delegate (IAxisView axisView)
			{
				axisView._resetAxisDataModel();
			});
			ArrayExtensions.forEach<IAxisView>(this._getVerticalAxisViews(), delegate (IAxisView axisView)
			{
				axisView._resetAxisDataModel();
			});
		}

		/// <summary>
		/// Order matters: additionals are applied over the complete axis lists, scales must exist
		/// before plot views initialise their axes, and AdjustAxisOrigins checks whether scales
		/// exist and changes their domains.
		/// </summary>
		public override void _layoutData()
		{
			base._layoutData();
			ArrayExtensions.forEach<IAxisView>(this._getHorizontalAxisViews(), new Action<IAxisView>(this.ApplyHorizontalAxisAdditional));
			ArrayExtensions.forEach<IAxisView>(this._getVerticalAxisViews(), new Action<IAxisView>(this.ApplyVerticalAxisAdditional));
			ArrayExtensions.forEach<IAxisView>(this._getHorizontalAxisViews(), delegate (IAxisView axisView)
			{
				axisView._createAxisScale();
			});
			ArrayExtensions.forEach<IAxisView>(this._getVerticalAxisViews(), delegate (IAxisView axisView)
			{
				axisView._createAxisScale();
			});
			foreach (IPlotView plotView in this._getPlotViews())
			{
				((object)plotView as CartesianPlotView3)._initAxis();
			}
			this.AdjustAxisOrigins();
		}

		/// <summary>
		/// The old scroller is disposed before a new one may be created, so at most one is alive;
		/// _canScroll is checked only after the base layout has run.
		/// </summary>
		protected override void LayoutCore(IChartRenderer canvas, IRectangle rectangle, IRenderContext renderContext)
		{
			base.LayoutCore(canvas, rectangle, renderContext);
			if (this._scroller != null)
			{
				this._scroller.dispose();
				this._scroller = null;
			}
			if (this._canScroll())
			{
				this._scroller = this.CreateScrollContainer();
			}
		}

		/// <summary>
		/// Picks the axis layout context for a plot and an axis option. swapAxes flips the
		/// orientation: an X axis with swapAxes true looks for Vertical. Contexts are matched by
		/// reference to the option object, and the reassigned list does not change the caller's
		/// list. With one match, it is returned if its plots list names the plot or its orientation
		/// matches, and null otherwise. With several matches, the search looks for one whose
		/// orientation matches.
		/// </summary>
		protected ILayoutContext FindCoordinateSystemDefinition(List<ILayoutContext> coordinateSystemAxesList, IPlotDefinition plotDefinition, IAxis2 axisOption)
		{
			bool flag = plotDefinition._plotConfigOption.swapAxes;
			string name = plotDefinition._plotOption.name;
			bool isXAxis = axisOption.type == GrapeCity.DataVisualization.Options.AxisType.X;
			DataVisualization.Chart.Orientation orientation = (!flag) ? (isXAxis ? Orientation.Horizontal : Orientation.Vertical) : (isXAxis ? Orientation.Vertical : Orientation.Horizontal);
			coordinateSystemAxesList = coordinateSystemAxesList.Where((ILayoutContext c) => (object)c._option == (object)axisOption).ToList<ILayoutContext>();
			if (coordinateSystemAxesList.Count == 0)
			{
				return null;
			}
			if (coordinateSystemAxesList.Count == 1)
			{
				ILayoutContext coordinateSystemAxes = coordinateSystemAxesList[0];
				List<string> plots = coordinateSystemAxes._option.plots;
				if (plots != null && plots.IndexOf(name) >= 0)
				{
					return coordinateSystemAxes;
				}
				if (coordinateSystemAxes._orientation == orientation)
				{
					return coordinateSystemAxes;
				}
				return null;
			}
			else
			{
				return HashHelper._find<ILayoutContext>(coordinateSystemAxesList, new Matcher<ILayoutContext>((ILayoutContext c) => c._orientation == orientation));
			}
		}

		/// <summary>
		/// Keeps the axis views of the context's orientation whose definition holds the same option
		/// object; for any other orientation the list stays empty.
		/// </summary>
		protected virtual List<IAxisView> FilterAxisViews(ILayoutContext coordinateSystemAxes, bool? swapAxes)
		{
			List<IAxisView> result = new List<IAxisView>();
			if (coordinateSystemAxes._orientation == DataVisualization.Chart.Orientation.Horizontal)
			{
				result = this._getHorizontalAxisViews().Where((IAxisView axisView) => (object)axisView._getDefinition()._option == (object)coordinateSystemAxes._option).ToList<IAxisView>();
			}
			else if (coordinateSystemAxes._orientation == DataVisualization.Chart.Orientation.Vertical)
			{
				result = this._getVerticalAxisViews().Where((IAxisView axisView) => (object)axisView._getDefinition()._option == (object)coordinateSystemAxes._option).ToList<IAxisView>();
			}
			return result;
		}

		/// <summary>
		/// Each horizontal axis that has no scale gets its origin adjusted against the first
		/// vertical axis, and that vertical axis's domain is widened to include the horizontal
		/// axis's option origin; the same is then done for vertical axes against the first
		/// horizontal axis. If the other list is empty, nothing changes.
		/// </summary>
		protected void AdjustAxisOrigins()
		{
			IAxisView axisView = this.GetFirstHorizontalAxisView();
			IAxisView axisView2 = this.GetFirstVerticalAxisView();
			foreach (IAxisView axisView3 in this._getHorizontalAxisViews())
			{
				if (!axisView3._scaleModel._hasScale())
				{
					if (axisView2 != null)
					{
						axisView3._adjustOrigin(axisView2._getDefinition()._option, axisView2);
						axisView2._scaleModel._adjustScaleDomain(axisView2._getDefinition()._option, new List<double?>
						{
							axisView3._getDefinition()._option.origin
						});
					}
				}
			}
			foreach (IAxisView axisView4 in this._getVerticalAxisViews())
			{
				if (!axisView4._scaleModel._hasScale())
				{
					if (axisView != null)
					{
						axisView4._adjustOrigin(axisView._getDefinition()._option, axisView);
						axisView._scaleModel._adjustScaleDomain(axisView._getDefinition()._option, new List<double?>
						{
							axisView4._getDefinition()._option.origin
						});
					}
				}
			}
		}

		/// <summary>
		/// Scrolling needs a scrollable plot list and at least one scrollable axes collection.
		/// </summary>
		public bool _canScroll()
		{
			if (!this.plotListView._canScroll())
			{
				return false;
			}
			IViewCollection horizontal = this._horizontalAxesView();
			IViewCollection vertical = this._verticalAxesView();
			return horizontal._canScroll() || vertical._canScroll();
		}

		/// <summary>
		/// Returns null at once when the z level differs; otherwise the base view takes precedence,
		/// then vertical axes, then horizontal axes.
		/// </summary>
		public override IHitTestResult _hitTest(IPoint2 matrix, int zLevel, IPredicate<IHitTestResult> include)
		{
			if (this._zLevel != zLevel)
			{
				return null;
			}
			IHitTestResult transformable = base._hitTest(matrix, zLevel, include);
			if (transformable != null)
			{
				return transformable;
			}
			transformable = this._verticalAxesView()._hitTest(matrix, zLevel, include);
			if (transformable != null)
			{
				return transformable;
			}
			transformable = this._horizontalAxesView()._hitTest(matrix, zLevel, include);
			if (transformable != null)
			{
				return transformable;
			}
			return null;
		}

		public List<IAxisView> _getHorizontalAxisViews()
		{
			return this.horizontalAxisViews;
		}

		public List<IAxisView> _getVerticalAxisViews()
		{
			return this.verticalAxisViews;
		}


		public ISizedElement _innerMinSize()
		{
			return this.definition._getPlotAreaOption().innerMinSize;
		}

		public bool _horizontalCanScroll()
		{
			return this._horizontalAxesView()._canScroll();
		}

		public bool _verticalCanScroll()
		{
			return this._verticalAxesView()._canScroll();
		}


		public override void dispose()
		{
			base.dispose();
			if (this._scroller != null)
			{
				this._scroller.dispose();
				this._scroller = null;
			}
		}


		/// <summary>
		/// Horizontal axes are visited first; if the context is not null and was cancelled during
		/// that pass, vertical axes are skipped.
		/// </summary>
		public void _traverseAxisView<TContext>(Handler2<IAxisView, TContext> action, TContext context) where TContext : IHitItem
		{
			TraverseHelpers._traverseArrayWithTraverseContext<IAxisView, IAxisView, TContext>(action, this._getHorizontalAxisViews(), context, false);
			if (context != null)
			{
				if (context._cancel)
				{
					return;
				}
			}
			TraverseHelpers._traverseArrayWithTraverseContext<IAxisView, IAxisView, TContext>(action, this._getVerticalAxisViews(), context, false);
		}

		/// <summary>
		/// The X offset comes from the horizontal axes collection and the Y offset from the
		/// vertical one.
		/// </summary>
		public double _getScrollX()
		{
			return this._horizontalAxesView()._getScrollX();
		}

		public double _getScrollY()
		{
			return this._verticalAxesView()._getScrollY();
		}

		/// <summary>
		/// Applies additionals using the full horizontal list and the DV config plugins, which are
		/// not the plot area plugins used by ResolveLayoutBuilder.
		/// </summary>
		private void ApplyHorizontalAxisAdditional(IAxisView axisView)
		{
			AxisAdditionalCollection._buildInAxisAddtionals()._applyAxisViewAddtional(axisView, this._getHorizontalAxisViews(), this.definition._getDvConfigOption().plugins, this.definition._pluginCollection);
		}

		private void ApplyVerticalAxisAdditional(IAxisView axisView)
		{
			AxisAdditionalCollection._buildInAxisAddtionals()._applyAxisViewAddtional(axisView, this._getVerticalAxisViews(), this.definition._getDvConfigOption().plugins, this.definition._pluginCollection);
		}
	}
}
