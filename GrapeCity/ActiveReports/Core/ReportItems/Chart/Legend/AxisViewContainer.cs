/*
 * Hosts the axis views of a chart coordinate system and adds optional scrolling of the plot area.
 * Axes are registered through _attachAxisView, which finds or builds an axis definition for a plot
 * and either reuses a TAxisView or creates one, keeping the category indexes of axisViews in step
 * with list order. _layoutData creates each axis scale and wraps the views in an axes view.
 * LayoutCore then lays out the coordinate system, over enlarged bounds when a view size allows
 * scrolling, builds the plot area shape and recreates the scroll adapter. Rendering draws the plot
 * area inside a scroll group whose offsets _redraw later updates from __scrollX and __scrollY.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
	using System.Collections.Generic;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Options;
	
	/// <summary>
	/// TAxisView must derive from ChartSeries4 so the views can be handed to ScrollableChartPanel
	/// as a ChartSeries4 list; subclasses supply the layout policy and the concrete axis views.
	/// </summary>
	internal abstract class AxisViewContainer<TPlotArea, TAxisView> : PolarCoordinateSystemBase<TPlotArea, AxisDefinition, IPlotListView>
		, CoordinateSystemView2
		, ICoordinateSystemView
		, IView
		, IInterfaceQueryable
		, ICoordinateSystemLayout
		, IHitTestable
		, IIdentifiableView
		, ILayoutable
		, IDisposableResource
		, IChartElement2
		, IDataSourceLoader
		, IAxisViewTraverser
		where TPlotArea : IPlotAreaView
		where TAxisView : ChartSeries4 {
		/// <summary>
		/// Replaced at the end of every LayoutCore, after the previous adapter is disposed, and
		/// disposed again in dispose.
		/// </summary>
		IScrollable scrollAdapter;
		private IAxesView axesView;
		/// <summary>
		/// Set by RenderBackground only while scrolling is possible; _redraw does nothing while it
		/// is null.
		/// </summary>
		private IGroupNode scrollGroup;
		/// <summary>
		/// Scroll offsets are reset in the constructor and at the start of every LayoutCore, and
		/// are copied into the scroll group by RenderBackground and _redraw.
		/// </summary>
		double scrollX = EmbeddedArrays.GetDouble(0);
		double scrollY = EmbeddedArrays.GetDouble(0);
		IRectangleShape plotAreaShape;
		/// <summary>
		/// 各个轴的描述信息
		/// </summary>
		protected readonly System.Collections.Generic.List<TAxisView> axisViews = new System.Collections.Generic.List<TAxisView>();
		/// <summary>
		/// Both flags are set from a stored constant and passed to ChartScrollAdapter when the
		/// overlay is created.
		/// </summary>
		protected bool canScrollHorizontal = EmbeddedArrays.GetInt(1) != 0;
		protected bool canScrollVertical = EmbeddedArrays.GetInt(1) != 0;
		protected abstract ICoordinateSystemLayoutPolicy CreateCoordinateSystem();
		protected abstract TAxisView CreateAxisView(ICoordinateSystemView view, ILayoutContext axisDefinition);
		public IAxesView __axesView { get { return axesView; } set { axesView = value; } }
		public double __scrollX { get { return this.scrollX; } set { this.scrollX = value; } }
		public double __scrollY { get { return this.scrollY; } set { this.scrollY = value; } }
		public AxisViewContainer(TPlotArea plotArea
			, AxisDefinition axisDefinition)
			: base(plotArea
			, axisDefinition) {
			__axesView = null;
			this.scrollGroup = null;
			__scrollX = EmbeddedArrays.GetDouble(0);
			__scrollY = EmbeddedArrays.GetDouble(0);
		}

		
		/// <summary>
		/// Virtual so subclasses can build a different axes view; _layoutData calls it after every
		/// axis scale has been created.
		/// </summary>
		protected virtual void UpdateAxesView() {
			__axesView = BuildAxesView(axisViews);
		}

		/// <summary>
		/// Scrolling is possible unless both view sizes equal the same stored constant; the sizes
		/// are read again on each call.
		/// </summary>
		public bool _canScroll() {
			var horizontalSize = _getHorizontalViewSize();
			var verticalSize = _getVerticalViewSize();
			return !(horizontalSize == EmbeddedArrays.GetDouble(1) && verticalSize == EmbeddedArrays.GetDouble(1));
		}

		/// <summary>
		/// Map only widens each TAxisView to ChartSeries4, giving a list of the same views in the
		/// same order for ScrollableChartPanel.
		/// </summary>
		protected IAxesView BuildAxesView(System.Collections.Generic.List<TAxisView> views) {
			System.Collections.Generic.List<ChartSeries4> axes = ArrayExtensions.Map<ChartSeries4, TAxisView>(views, v => v);
			return new ScrollableChartPanel(this, axes);
		}

		protected IScrollable CreateAxisOverlay() {
			return new ChartScrollAdapter<CoordinateSystemView2>(this
				, canScrollHorizontal
				, canScrollVertical);
		}

		/// <summary>
		/// Returns null for a null axis or when no definition holds this exact axis option,
		/// compared by reference.
		/// </summary>
		protected ILayoutContext FindAxisDefinition(System.Collections.Generic.List<ILayoutContext> definitions
			, IPlotDefinition plot
			, IAxis2 axis) {
			if (axis == null) {
				return null;
			}

			var swapAxes = plot._plotConfigOption.swapAxes;
			var strPlotName = plot._plotOption.name;

			// The expected orientation is chosen from the axis type and flipped when the plot
			// swaps its axes, so an X axis in a swapped plot looks for the other orientation.
			var ap = new { orientation = (Orientation)(
				swapAxes ? (axis.type == AxisType.X ? EmbeddedArrays.GetInt(1) : EmbeddedArrays.GetInt(0)) : (axis.type == AxisType.X ? EmbeddedArrays.GetInt(0) : EmbeddedArrays.GetInt(1))) };
			definitions = ArrayExtensions.filter<ILayoutContext>(definitions, item => item._option == axis);

			if (definitions.Count == 0) {
				return null;
			}
			// When the filtered count equals the stored constant, the first candidate is accepted
			// if this plot is named in its plot list, and otherwise only if its orientation
			// matches.
			if (definitions.Count == EmbeddedArrays.GetInt(1)) {
				ILayoutContext first = ArrayExtensions.Get(definitions, EmbeddedArrays.GetInt(0));
				var strPlotNames = first._option.plots;
				// Special processing: If the axis is not in use in the current plot, then only match the orientation.
				if (strPlotNames != null && ArrayExtensions.indexOf(strPlotNames, strPlotName) >= EmbeddedArrays.GetInt(0)) {
					return first;
				}
				if (first._orientation == ap.orientation) {
					return first;
				}
				return null;
			}
			// For other counts, the first candidate whose orientation matches is returned, or the
			// result of HashHelper._find when none does.
			return HashHelper._find(definitions
				, item => item._orientation == ap.orientation);
		}

		/// <summary>
		/// Definitions whose option is the parallel axis option itself, or that list no plots,
		/// never get a shared view; otherwise the first view with the same option and orientation
		/// is reused.
		/// </summary>
		protected TAxisView FindAxisView(ILayoutContext axisDefinition
			, CategoryValue categoryValue) {
			IAxis2 option = axisDefinition._option;
			if (option == definition._getParallelAxisOption() || option.plots == null || option.plots.Count == 0) {
				return default(TAxisView);
			}
			foreach (var view in axisViews) {
				var viewDefinition = view._getDefinition();
				if (option == viewDefinition._option && axisDefinition._orientation == viewDefinition._orientation) {
					return view;
				}
			}
			return default(TAxisView);
		}

		/// <summary>
		/// Delegates to the default built-in axis definition builder and passes the axis plugins
		/// along.
		/// </summary>
		protected ILayoutContext CreateAxisDefinition(AxisDefinition axisDefinition
			, IPlotDefinition plot
			, IAxis2 axis) {
			return DefaultAxisBuilders._defaultBuildInAxisDefinitionBuilders()._axisDefinition(axisDefinition
				, plot
				, axis
				, axis.plugins);
		}

		
		protected override IPlotListView CreatePlotListView() {
			return new CoordinateSystemViewBase<CoordinateSystemView2>(this);
		}

		/// <summary>
		/// Truncates axisViews to a stored length.
		/// </summary>
		public override void _resetData() {
			ArrayExtensions.setLength(axisViews, EmbeddedArrays.GetDouble(0));
		}

		/// <summary>
		/// Base data layout runs first, then each axis view builds its scale, and only then is the
		/// axes view rebuilt, so the panel is built from views that already have scales.
		/// </summary>
		public override void _layoutData() {
			base._layoutData();
			ArrayExtensions.forEach(axisViews, v => { v._createAxisScale(); });
			
			UpdateAxesView();
		}

		protected override void LayoutCore(IChartRenderer renderer
			, IRectangle bounds
			, IRenderContext context) {
			ICoordinateSystemLayoutPolicy layoutPolicy = CreateCoordinateSystem();
			// Each layout restarts from the stored initial scroll offsets.
			__scrollX = EmbeddedArrays.GetDouble(0);
			__scrollY = EmbeddedArrays.GetDouble(0);
			IRectangle plotRect;
			if (!_canScroll()) {
				plotRect = layoutPolicy._layoutCoordinateSystem(renderer, bounds, context, this)._plotLogicRect;
			} else {
				// Dividing by a view size lays the coordinate system out over a larger virtual
				// area; for example a width of 400 with a horizontal view size of 0.5 becomes 800,
				// of which the view shows half.
				IRectangle scaledBounds = bounds.clone();
				if (_getHorizontalViewSize() != EmbeddedArrays.GetDouble(1)) {
					scaledBounds.width = scaledBounds.width / _getHorizontalViewSize();
				}
				if (_getVerticalViewSize() != EmbeddedArrays.GetDouble(1)) {
					scaledBounds.height = scaledBounds.height / _getVerticalViewSize();
				}
				plotRect = layoutPolicy._layoutCoordinateSystem(renderer, scaledBounds, context, this)._plotLogicRect;
			}
			if (plotRect != null) {
				IStyle2 style = BuildPlotAreaStyle();
				// The shape is built only when the style has a non-transparent fill or a stroke
				// width above a stored threshold.
				if (!ColorBuilder._isTransparent(style.fill) || (style.strokeWidth != null && style.strokeWidth > EmbeddedArrays.GetDouble(0))) {
					plotAreaShape = new RectangleShape(plotRect.left
						, plotRect.top
						, plotRect.width
						, plotRect.height
						, style
						, null
						, null);
				}
			}
			if (__axesView != null) {
				// The axes view is laid out with the original bounds, not the scaled ones.
				__axesView._layout(renderer, bounds, context);
			}
			base.LayoutCore(renderer, bounds, context);
			if (scrollAdapter != null) {
				scrollAdapter.dispose();
				scrollAdapter = null;
			}
			if (_canScroll()) {
				scrollAdapter = CreateAxisOverlay();
			} else {
				scrollAdapter = null;
			}
		}

		
		/// <summary>
		/// Starts from no fill and the default border style, then applies the inner plot area style
		/// from the plot area option, so values set there override both defaults.
		/// </summary>
		private IStyle2 BuildPlotAreaStyle() {
			var style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));

			StyleBuilder._applyFill(style, ChartColor._none());
			StyleBuilder._applyStrokeStyle(style, ChartDefaults._defaultBorderStyle());

			ChartStyleConverter._applyStyleOption(style, _getDefinition()._getPlotAreaOption().innerPlotAreaStyle);
			return style;
		}

		
		protected override void RenderBackground(IChartRenderer renderer
			, IRenderContext context) {
			AxisViewContainer<TPlotArea, TAxisView> self = this;
			IRenderContext renderContext = context;

			// Label rendering passes skip the background entirely.
			if (renderContext._renderLabel) {
				return;
			}
			if (this._canScroll()) {
				var size = this._rectangle();
				// The group's content size is the visible rectangle divided by the view sizes, and
				// its offsets come from the current scroll values; the callback draws the plot
				// area inside the group so it moves with scrolling.
				this.scrollGroup = renderer.createGroup(ResourceStrings.LookupString("", 63319)
					, null
					, this._transform
					, size
					, size.width / this._getHorizontalViewSize()
					, size.height / this._getVerticalViewSize()
					, self.__scrollX
					, self.__scrollY
					, groupRenderer => {
						self.RenderPlotArea(groupRenderer, renderContext);
					});
				return;
			}
			this.scrollGroup = null;
			RenderPlotArea(renderer, renderContext);
		}

		/// <summary>
		/// Repositions the existing scroll group to the current scroll offsets and flushes it
		/// without a new layout or render; it has no effect until RenderBackground has created a
		/// group.
		/// </summary>
		public void _redraw() {
			if (scrollGroup != null) {
				scrollGroup.offsetX = this.__scrollX;
				scrollGroup.offsetY = this.__scrollY;
				scrollGroup.flush();
			}
		}

		/// <summary>
		/// The axes are rendered before the base overlay.
		/// </summary>
		protected override void RenderOverlay(IChartRenderer renderer
			, IRenderContext context) {
			__axesView._render(renderer, context);
			base.RenderOverlay(renderer, context);
		}

		private void RenderPlotArea(IChartRenderer renderer
			, IRenderContext context) {
			if (plotAreaShape == null) {
				return;
			}
			plotAreaShape.Draw(renderer);
		}

		/// <summary>
		/// Answers only for its own z level; a result from the base class is returned before any
		/// axis hit, and the axes view is asked only when one exists.
		/// </summary>
		public override IHitTestResult _hitTest(IPoint2 point
			, int zLevel
			, IPredicate<IHitTestResult> filter) {
			if (_zLevel != zLevel) {
				return null;
			}
			IHitTestResult result = base._hitTest(point, zLevel, filter);
			if (result != null) {
				return result;
			}
			result = __axesView != null ? __axesView._hitTest(point, zLevel, filter) : null;
			if (result != null) {
				return result;
			}
			return null;
		}

		public void _traverseAxisView<TContext>(Handler2<IAxisView, TContext> handler
			, TContext context)
			where TContext : IHitItem {
			// The final argument compares a value with itself by inequality, so it is always
			// false.
			TraverseHelpers._traverseArrayWithTraverseContext<IAxisView, TAxisView, TContext>(handler, axisViews, context, EmbeddedArrays.GetInt(0) != EmbeddedArrays.GetInt(0));
		}

		/// <summary>
		/// Accepts a null axis or one whose type matches a stored constant, and throws for any
		/// other type. A missing definition is built from the axis, or for a null axis from the
		/// parallel axis option or an empty axis; a found one gets the parallel option merged into
		/// its axis option.
		/// </summary>
		public ChartSeries4 _attachAxisView(IAxis2 axis, IPlotDefinition plot, CategoryValue categoryValue) {
			if (axis != null && (int)axis.type != EmbeddedArrays.GetInt(1))
				throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(16));

			ParallelAxisOption parallelAxisOption = definition._getParallelAxisOption();

			ILayoutContext axisDefinition = FindAxisDefinition(definition._axisDefinitions, plot, axis);
			if (axisDefinition == null) {
				if (axis != null) {
					if (parallelAxisOption != null) {
						ParallelAxisMerger._mergeFromParallelAxisOption(axis, parallelAxisOption);
					}
					axisDefinition = CreateAxisDefinition(definition, plot, axis);
				} else {
					IAxis2 defaultAxis;
					if (parallelAxisOption != null) {
						defaultAxis = parallelAxisOption;
					} else {
						defaultAxis = EmptyAxisFactory._buildEmptyAxis((AxisType)EmbeddedArrays.GetInt(1));
					}
					axisDefinition = CreateAxisDefinition(definition, plot, defaultAxis);
				}
			} else {
				if (parallelAxisOption != null) {
					ParallelAxisMerger._mergeFromParallelAxisOption(axisDefinition._option, parallelAxisOption);
				}
			}
			// A reused view copies its category index into categoryValue, so the caller sees the
			// existing position.
			TAxisView existing = FindAxisView(axisDefinition, categoryValue);
			if (existing != null) {
				categoryValue._updateIndex(existing._getCategoryValue()._getIndex());
				return existing;
			}
			TAxisView created = CreateAxisView(this, axisDefinition);
			if (created != null) {
				System.Collections.Generic.List<TAxisView> views = axisViews;
				// The insertion point defaults to the end of the list; the scan below moves it
				// beside the first view it meets whose category index equals categoryValue's.
				int insertIndex = views.Count;

				// To make "new axes"'s category value descents ascendingly.
				for (int j = views.Count - EmbeddedArrays.GetInt(1); j >= EmbeddedArrays.GetInt(0); j -= EmbeddedArrays.GetInt(1)) {

					int categoryIndex = categoryValue._getIndex();
					TAxisView view = views[j];
					if (categoryIndex == view._getCategoryValue()._getIndex()) {
						insertIndex = j + EmbeddedArrays.GetInt(1);
						break;
					}
				}
				// The new view takes categoryValue, whose index then becomes the insertion
				// position.
				created._setCategoryValue(categoryValue);
				categoryValue._updateIndex(insertIndex);
				views.Insert(insertIndex, created);
				// After the insert, the views the loop walks over get their category index
				// rewritten to their new list position.
				for (int j2 = insertIndex + EmbeddedArrays.GetInt(1); j2 < views.Count; j2 += EmbeddedArrays.GetInt(1)) {
					TAxisView following = views[j2];
					following._getCategoryValue()._updateIndex(j2);
				}
			}
			return created;
		}

		/// <summary>
		/// Base disposal runs first, then the scroll adapter is released.
		/// </summary>
		public override void dispose() {
			base.dispose();
			if (scrollAdapter != null) {
				scrollAdapter.dispose();
				scrollAdapter = null;
			}
		}
	}
}
