/*
 * Lays out and draws a chart plot whose series are held in cartesian group views, on cartesian,
 * radial or polygonal axes. Group views are built lazily from the data model by the subclass's
 * CreateSeriesView and then cached. Layout, conditional formatting, selection, point enumeration,
 * clipping and drawing all walk from group views to series views to point views.
 * _attachCoordinateSystem fills the horizontal and vertical axis views, and the axis-dependent
 * methods read those fields, so they see null until it has run. _xAxisView and _yAxisView map
 * those views to x and y by the swap-axes setting. Baseline, offsets, minimum distance, formatter
 * and the flattened point list are cached in fields.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class CartesianPlotBase3<T0, T1, T2> : PlotView<T0, T1, CartesianPlotDataModel>, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, CartesianPlotView3, ISwapAxesProvider, IAxisModeProvider, IShowTrackerProvider, IRelatedTooltipProvider, ICartesianPlotLayoutView, IPlotModel where T0 : ICoordinateSystemHostView where T1 : SeriesDefinition where T2 : CartesianGroupView
	{
		/// <summary>
		/// Group views in data-model order, built once by GetGroupViews; null until then.
		/// </summary>
		private List<T2> __cartesianGroupViews;

		/// <summary>
		/// Physical horizontal axis view, set by _attachCoordinateSystem from the last group view,
		/// or attached from the cartesian coordinate system when no group supplied one.
		/// </summary>
		private IAxisView __horizontalAxisView;

		/// <summary>
		/// Physical vertical axis view, filled the same way as the horizontal one.
		/// </summary>
		private IAxisView __verticalAxisView;

		/// <summary>
		/// Flattened point views of every series in every group, filled on the first call to
		/// _getCartesianPointViews and reused afterwards.
		/// </summary>
		private List<IPointView> __cartesianPointViews;

		/// <summary>
		/// Cached result of ComputeMinDistanceInDimension, which may legitimately be null.
		/// </summary>
		private double? __minDistanceInDimensionValues;

		/// <summary>
		/// Marks that the minimum distance has been computed, so a null result is not recomputed on
		/// every call.
		/// </summary>
		private bool __minDistanceInDimensionValuesCalculated;

		/// <summary>
		/// Value formatter built on first use by _stringFormatting.
		/// </summary>
		private IValueFormatter __stringFormatCore;

		/// <summary>
		/// Backing field for the point view layouter built in the constructor.
		/// </summary>
		private IInterfaceQueryable __pointViewLayouter;

		/// <summary>
		/// Cached baseline from _getBaseLineValue; LayoutCore clears it so each layout recomputes
		/// it from the current axis ranges.
		/// </summary>
		private double? __baseLineValueCached;

		/// <summary>
		/// Clamped x offset. It stays null when the option has no first entry, so the option is
		/// read again on each call.
		/// </summary>
		private double? __xOffset;

		private double? __yOffset;

		/// <summary>
		/// Views rendered by Draw in the order set by the definition's comparer; created in the
		/// constructor and cleared at the start of each layout.
		/// </summary>
		private List<IRenderable> __visualViews;

		/// <summary>
		/// Center set through _setCenter; _cx and _cy use it only in radial and polygonal axis
		/// modes.
		/// </summary>
		private IPoint2 __center;

		/// <summary>
		/// Subclass factory for one group's view. index is the number of views accepted so far, and
		/// returning null skips the group.
		/// </summary>
		protected abstract T2 CreateSeriesView(CartesianGroupData groupData, int index);

		public IInterfaceQueryable _pointViewLayouter
		{
			get {
				return __pointViewLayouter;
			}
			private set {
				__pointViewLayouter = value;
			}
		}

		/// <summary>
		/// Starts with every cache empty. The point view layouter is built here from the plot
		/// definition's plugins, so that definition and its plugin collection must already be
		/// complete.
		/// </summary>
		public CartesianPlotBase3(T0 definition, T1 plotDefinition, CartesianPlotDataModel dataModel) : base(definition, plotDefinition, dataModel)
		{
			this.__minDistanceInDimensionValuesCalculated = false;
			this.__stringFormatCore = null;
			this.__cartesianPointViews = null;
			this._visualViews = new List<IRenderable>();
			this.__minDistanceInDimensionValues = null;
			this.__baseLineValueCached = null;
			this.__xOffset = null;
			this.__yOffset = null;
			this._pointViewLayouter = PointViewLayoutRegistry._defaultBuildInPointViewLayoutBuilders()._viewLayout(this, this._getPlotDefinition()._plotConfigOption.plugins, this._getPlotDefinition()._pluginCollection);
		}

		/// <summary>
		/// Builds the cache on first call only. The index passed to CreateSeriesView is the current
		/// list count, so a rejected group leaves no gap. For groups A, B and C where B yields
		/// null, A gets 0, B is tried with 1, and C also gets 1.
		/// </summary>
		protected List<T2> GetGroupViews()
		{
			if (this.__cartesianGroupViews == null)
			{
				this.__cartesianGroupViews = new List<T2>();
				foreach (var groupData in this.dataSource._getCartesianGroupsData())
				{
					T2 groupView = this.CreateSeriesView(groupData, this.__cartesianGroupViews.Count);
					if (groupView != null)
					{
						ArrayExtensions.Append(this.__cartesianGroupViews, new T2[] { groupView });
					}
				}
			}

			return this.__cartesianGroupViews;
		}

		protected ClippingMode GetClippingMode()
		{
			return this._definition._plotConfigOption.clippingMode;
		}

		/// <summary>
		/// Rules of one specific type, matched by a resource string key, go to every series view of
		/// every group and are not passed to the base class. All other rule types go only to the
		/// base class.
		/// </summary>
		protected override void _applyConditionFormattingRule(IConditionalFormattingRule rule)
		{
			if (rule._option.type == ResourceStrings.LookupString("", 60099))
			{
				foreach (var view in this.GetGroupViews())
				{
					view._traverseCartesianSeriesView<IHitItem>((seriesView, context) => seriesView._applyConditionFormattingRule(rule), null);
				}

				return;
			}

			base._applyConditionFormattingRule(rule);
		}

		/// <summary>
		/// Series views finish their formatting before the base class runs its own after-step.
		/// </summary>
		protected override void _afterApplyConditionFormattingRules()
		{
			foreach (var view in this.GetGroupViews())
			{
				view._traverseCartesianSeriesView<IHitItem>((seriesView, context) => seriesView._afterApplyConditionFormattingRules(), null);
			}

			base._afterApplyConditionFormattingRules();
		}

		/// <summary>
		/// Null when the layout's coordinate system for this definition is not a cartesian one.
		/// </summary>
		public ICartesianCoordinateSystemView _cartesianCoordinateSystemView()
		{
			return this._getLayoutView()._coordinateSystemView(this._definition.coordinateSystemDefinition) as ICartesianCoordinateSystemView;
		}

		public override IRenderableList _getDataLabelsRender()
		{
			return new DataLabelsRenderImpl(this);
		}

		public List<IRenderable> _visualViews
		{
			get {
				return this.__visualViews;
			}
			private set {
				this.__visualViews = value;
			}
		}

		/// <summary>
		/// Reads the first offset entry, clamps it to [-1, 1] and caches it. For example, 1.5
		/// becomes 1, -3 becomes -1, and 0.4 is kept.
		/// </summary>
		public double? _getXOffset()
		{
			if (!this.__xOffset.HasValue)
			{
				var offset = this._definition._plotConfigOption.offset;
				if (offset != null && offset.Count > 0)
				{
					if (ArrayExtensions.Get(offset, 0) != null)
					{
						double d = ArrayExtensions.Get(offset, 0).value;
						if (d > 1)
						{
							d = 1;
						}
						else if (d < -1)
						{
							d = -1;
						}

						this.__xOffset = d;
					}
				}
			}

			return this.__xOffset;
		}

		/// <summary>
		/// Reads the second offset entry and caches it as given.
		/// </summary>
		public double? _getYOffset()
		{
			if (!this.__yOffset.HasValue)
			{
				var offset = this._definition._plotConfigOption.offset;
				if (offset != null && offset.Count > 1)
				{
					if (ArrayExtensions.Get(offset, 1) != null)
					{
						double d = ArrayExtensions.Get(offset, 1).value;

						this.__yOffset = d;
					}
				}
			}

			return this.__yOffset;
		}

		/// <summary>
		/// Both x paddings come from GetDefaultPadding, which subclasses may override; the base
		/// returns 0.
		/// </summary>
		public double _xMinPadding()
		{
			return this.GetDefaultPadding();
		}

		public double _xMaxPadding()
		{
			return this.GetDefaultPadding();
		}

		protected virtual double GetDefaultPadding()
		{
			return 0;
		}

		/// <summary>
		/// Half the smallest gap between x values, or 0.5 when no gap is known, which is the same
		/// as a gap of 1. For x values 2, 5 and 6 the gap is 1, giving 0.5. For 0, 10 and 20 it
		/// gives 5.
		/// </summary>
		protected double GetMinDistanceScale()
		{
			var mindistnaceXValues = _minDistanceInDimensionValues();
			if (!mindistnaceXValues.HasValue)
			{
				return 0.5;
			}
			else
			{
				return 0.5 * mindistnaceXValues.Value;
			}
		}

		public bool _getSwapAxes()
		{
			return this._definition._getSwapAxes();
		}

		public AxisMode _getAxisMode()
		{
			return this._definition._getAxisMode();
		}

		/// <summary>
		/// Reports whether the scale of the value (y) axis, chosen after the swap mapping, is
		/// reversed.
		/// </summary>
		public bool _reversed()
		{
			bool reversed = this._yAxisView()._scaleModel._getReversed();
			return reversed;
		}

		/// <summary>
		/// Computes at most once, because the flag is set even when the result is null.
		/// </summary>
		public double? _minDistanceInDimensionValues()
		{
			if (!this.__minDistanceInDimensionValues.HasValue)
			{
				if (!this.__minDistanceInDimensionValuesCalculated)
				{
					this.__minDistanceInDimensionValues = this.ComputeMinDistanceInDimension();
					this.__minDistanceInDimensionValuesCalculated = true;
				}
			}

			return this.__minDistanceInDimensionValues;
		}

		/// <summary>
		/// Chooses where the x axis crosses the y value range. The x axis origin option is used
		/// when it lies within [min, max] of the y scale, with a missing bound read as 0. Otherwise
		/// the maximum is used if the whole range is negative, the minimum if the whole range is
		/// positive, and 0 in any other case. Range [10, 50] with origin 5 gives 10; range [-40,
		/// -10] gives -10; range [-5, 20] with no origin gives 0.
		/// </summary>
		protected double ComputeOriginValue()
		{
			var horizontalAxisView = this._xAxisView();
			var verticalAxisView = this._yAxisView();
			var horizontalOrigin = horizontalAxisView._getDefinition()._option.origin;

			double xScaleValue = 0;

			var scale = verticalAxisView._scaleModel._scale;
			var valueRange = scale != null ? scale._valueRange() : null;
			double? minimum = valueRange == null ? null : valueRange.Minimum;
			double? maximum = valueRange == null ? null : valueRange.Maximum;

			if (horizontalOrigin.HasValue && horizontalOrigin.Value >= (minimum ?? 0) && horizontalOrigin.Value <= (maximum ?? 0))
			{
				xScaleValue = horizontalOrigin.Value;
			}
			else if (maximum.HasValue && maximum.Value < 0)
			{
				xScaleValue = maximum.Value;
			}
			else if (minimum.HasValue && minimum.Value > 0)
			{
				xScaleValue = minimum.Value;
			}

			return xScaleValue;
		}

		/// <summary>
		/// Mirror of ComputeOriginValue: checks the y axis origin option against the x scale's
		/// value range. The result is the reference point for _xPositive.
		/// </summary>
		protected double ComputeDefaultOrigin()
		{
			var horizontalAxisView = this._xAxisView();
			var verticalOrigin = this._yAxisView()._getDefinition()._option.origin;

			double yScaleValue = 0;

			var scale = horizontalAxisView._scaleModel._scale;
			var valueRange = scale != null ? scale._valueRange() : null;
			double? minimum = valueRange == null ? null : valueRange.Minimum;
			double? maximum = valueRange == null ? null : valueRange.Maximum;

			if (verticalOrigin.HasValue && verticalOrigin.Value >= (minimum ?? 0) && verticalOrigin.Value <= (maximum ?? 0))
			{
				yScaleValue = verticalOrigin.Value;
			}
			else if (maximum.HasValue && maximum.Value < 0)
			{
				yScaleValue = maximum.Value;
			}
			else if (minimum.HasValue && minimum.Value > 0)
			{
				yScaleValue = minimum.Value;
			}

			return yScaleValue;
		}

		/// <summary>
		/// Base line value for consecutive analysis
		/// </summary>
		public double _getBaseLineValue()
		{
			// A cached value is returned until LayoutCore clears it.
			if (this.__baseLineValueCached.HasValue)
			{
				return this.__baseLineValueCached.Value;
			}

			var valueAxisView = this._yAxisView();

			double xScaleValue = 0;

			// Plain series use ComputeOriginValue, so the axis origin option applies to them.
			// Stacked or percentage plots ignore that option and clamp 0 into the value range. For
			// example, a stacked range of [20, 80] gives 20, and [-80, -20] gives -20.
			if (!this._isPercentage() && !this._isStack())
			{
				xScaleValue = this.ComputeOriginValue();
			}
			else
			{
				var scale = valueAxisView._scaleModel._scale;
				var valueRange = scale != null ? scale._valueRange() : null;
				if (valueRange != null && valueRange.Maximum.HasValue && valueRange.Maximum.Value < 0)
				{
					xScaleValue = valueRange.Maximum.Value;
				}
				else if (valueRange != null && valueRange.Minimum.HasValue && valueRange.Minimum.Value > 0)
				{
					xScaleValue = valueRange.Minimum.Value;
				}
				else
				{
					xScaleValue = 0;
				}
			}

			this.__baseLineValueCached = xScaleValue;

			return this.__baseLineValueCached.Value;
		}

		/// <summary>
		/// Returns +1 when x is at or past the default origin and -1 when it is before it, with the
		/// sign flipped when the x scale is reversed. With origin 0, x = -3 gives -1, or +1 on a
		/// reversed axis.
		/// </summary>
		public virtual double _xAxisDirection(double x)
		{
			var reversedX = this._xAxisView()._scaleModel._getReversed();
			bool needReverse = this._xPositive(x);

			if (reversedX)
			{
				needReverse = !needReverse;
			}

			return needReverse ? 1 : -1;
		}

		/// <summary>
		/// Same rule as the x direction but measured against the baseline. A null y is treated as
		/// 0.
		/// </summary>
		public double _yAxisDirection(double? y = null)
		{
			var reversedY = this._yAxisView()._scaleModel._getReversed();
			bool needReverse = this._yPositive(y);

			if (reversedY)
			{
				needReverse = !needReverse;
			}

			return needReverse ? 1 : -1;
		}

		/// <summary>
		/// A value equal to the baseline counts as positive.
		/// </summary>
		public bool _yPositive(double? value = null)
		{
			bool result = true;
			double baseLineValue = this._getBaseLineValue();

			if ((value ?? 0) < baseLineValue)
			{
				result = false;
			}

			return result;
		}

		/// <summary>
		/// A value equal to the default origin counts as positive.
		/// </summary>
		private bool _xPositive(double value)
		{
			bool result = true;
			double x = this.ComputeDefaultOrigin();

			if (value < x)
			{
				result = false;
			}

			return result;
		}

		/// <summary>
		/// Each group attaches the coordinate systems and then overwrites both axis fields, so the
		/// last group's axis views are kept. Category dimensions are applied after this, when group
		/// x axis views exist.
		/// </summary>
		protected override void _attachCoordinateSystem(List<IAxis2> systems)
		{
			foreach (var view in this.GetGroupViews())
			{
				view._attachCoordinateSystem(systems);

				this.__horizontalAxisView = view._horizontalAxisView();
				this.__verticalAxisView = view._verticalAxisView();
			}

			this._attachCategoryDataModels(systems);

			var coordinateSystemView = this._getLayoutView()._coordinateSystemView(this._definition.coordinateSystemDefinition);
			if (coordinateSystemView != null)
			{
				// A cartesian coordinate system needs both an X and a Y axis among the systems,
				// even when group views already supplied axis views; otherwise a ChartException2
				// is thrown.
				if (coordinateSystemView is ICartesianCoordinateSystemView cartesianView)
				{
					var xAxis = HashHelper._find<IAxis2>(systems, axis => axis.type == AxisType.X);
					var yAxis = HashHelper._find<IAxis2>(systems, axis => axis.type == AxisType.Y);
					if (xAxis == null)
					{
						throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.SystemInvalidOperation, Array.Empty<object>());
					}

					if (yAxis == null)
					{
						throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.SystemInvalidOperation, Array.Empty<object>());
					}

					// With swapped axes the Y axis becomes the horizontal one and the X axis the
					// vertical one.
					var horizontalAxis = this._getSwapAxes() ? yAxis : xAxis;
					var verticalAxis = this._getSwapAxes() ? xAxis : yAxis;

					// New axis views are attached only where no group view provided one.
					if (null == this.__horizontalAxisView)
					{
						this.__horizontalAxisView = cartesianView._attachAxisView(horizontalAxis, this._getPlotDefinition(), null);
					}

					if (null == this.__verticalAxisView)
					{
						this.__verticalAxisView = cartesianView._attachAxisView(verticalAxis, this._getPlotDefinition(), null);
					}
				}
			}
		}

		/// <summary>
		/// Only category data models take part. Every hierarchical dimension is applied to the x
		/// axis view of every group, so each group's x axis receives all dimensions in order.
		/// </summary>
		public void _attachCategoryDataModels(List<IAxis2> systems)
		{
			if (this.dataSource is CategoryPlotDataModel)
			{
				foreach (var dimension in (this.dataSource as CategoryPlotDataModel)._getHierarchicalDimensions())
				{
					foreach (var groupView in this.GetGroupViews())
					{
						groupView._xAxisView()._applyHierarchicalDimension(dimension);
					}
				}
			}
		}

		/// <summary>
		/// Base layout runs first. The cached baseline is then cleared so later direction checks
		/// use the ranges in effect after this layout. The visual views are emptied before the
		/// series views are laid out again.
		/// </summary>
		protected override void LayoutCore(IChartRenderer renderer, IRectangle availableRectangle, IRenderContext context)
		{
			base.LayoutCore(renderer, availableRectangle, context);
			this.__baseLineValueCached = null;

			this._visualViews.Clear();
			this.LayoutSeriesViews(renderer, availableRectangle, context);
		}

		/// <summary>
		/// Collects one rectangle shape for each addition view that can report bounds. An
		/// annotation overlay host contributes a single union of its visible items' bounding
		/// rectangles. An item that is an ItemView is kept only when _isOutOfAxesRange reports
		/// false for it. A host with no qualifying item adds nothing.
		/// </summary>
		public List<RotatedRectangle> _getLayoutShapes()
		{
			var shapes = new List<RotatedRectangle>();
			this._traverseAdditionView<IHitItem>((addition, context) =>
			{
				if (addition is IOverlayItemView && addition is IAnnotationOverlayView && addition is AnnotationOverlayHost)
				{
					var rectangles = new List<IRectangle>();
					foreach (var itemView in (addition as AnnotationOverlayHost)._getAnnotationOverlayItemViews())
					{
						if (itemView._isVisible())
						{
							if (!(itemView is ItemView) || !this._isOutOfAxesRange(itemView as LineAnnotationView))
							{
								var boundsProvider = itemView.queryInterface(ResourceStrings.LookupString("", 59771)) as IBoundingRectangleProvider2;
								if (boundsProvider != null)
								{
									ArrayExtensions.Append(rectangles, new IRectangle[] { boundsProvider._getBoundingRectangle() });
								}
							}
						}
					}

					if (rectangles.Count > 0)
					{
						var union = RectangleHelper._unionOfRectangles(rectangles.ToArray());
						ArrayExtensions.Append(shapes, new RotatedRectangle[] { ShapeBuilder3._defaultShapeBuilder._BuildRectangleShapeFromRect(union) });
					}

					// Ends this host's handling so it is not also added below as one plain
					// rectangle.
					return;
				}

				var boundingProvider = addition.queryInterface(ResourceStrings.LookupString("", 59771)) as IBoundingRectangleProvider2;
				if (boundingProvider != null)
				{
					var rectangle = boundingProvider._getBoundingRectangle();
					ArrayExtensions.Append(shapes, new RotatedRectangle[] { ShapeBuilder3._defaultShapeBuilder._BuildRectangleShapeFromRect(rectangle) });
				}
			}, null);
			return shapes;
		}

		/// <summary>
		/// Checks the annotation's x and y coordinates against the scale limits of its own group's
		/// axes. A missing axis leaves that side without limits.
		/// </summary>
		private bool _isOutOfAxesRange(LineAnnotationView annotationView)
		{
			var groupView = annotationView._getCartesianGroupView();
			var xAxisView = groupView._xAxisView();
			var yAxisView = groupView._yAxisView();
			double? xMax = xAxisView == null ? null : xAxisView._scaleModel._maximum;
			double? xMin = xAxisView == null ? null : xAxisView._scaleModel._minimum;
			double? yMax = yAxisView == null ? null : yAxisView._scaleModel._maximum;
			double? yMin = yAxisView == null ? null : yAxisView._scaleModel._minimum;

			var xs = annotationView._xs();
			var ys = annotationView._ys();

			if (xs != null && this._hasValueOutOfRange(xs, xMin, xMax))
			{
				return true;
			}

			if (ys != null && this._hasValueOutOfRange(ys, yMin, yMax))
			{
				return true;
			}

			return false;
		}

		/// <summary>
		/// Either bound may be absent. A value equal to a bound counts as inside, and an empty list
		/// gives false.
		/// </summary>
		private bool _hasValueOutOfRange(List<double> values, double? min, double? max)
		{
			foreach (double value in values)
			{
				if (max.HasValue && value > max.Value)
				{
					return true;
				}

				if (min.HasValue && value < min.Value)
				{
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// Runs the plugin-selected plot layout after the base preparation.
		/// </summary>
		protected override void OnPrepareLayoutData()
		{
			base.OnPrepareLayoutData();
			this.LayoutPlot();
		}

		/// <summary>
		/// The percentage layout runs before the base computes value ranges. Overlay domains and
		/// vertical axis expansion are applied after those ranges exist.
		/// </summary>
		protected override void LayoutValueRanges()
		{
			if (this._isPercentage())
			{
				this.LayoutPercentagewise();
			}

			base.LayoutValueRanges();
			this.PerformOverlayExtending();
			this.ExpandVerticalAxis();
		}

		/// <summary>
		/// In the base class, only radial and polygonal modes expand the value axis.
		/// </summary>
		protected virtual bool IsValueAxisExpanded(IAxisView axisView)
		{
			var axisMode = this._getAxisMode();
			return axisMode == AxisMode.Radial || axisMode == AxisMode.Polygonal;
		}

		protected void ExpandVerticalAxis()
		{
			var valueAxis = this._verticalAxisView();
			if (valueAxis == null)
			{
				return;
			}
			valueAxis._setExpand(this.IsValueAxisExpanded(valueAxis));
		}

		/// <summary>
		/// Combines the ranges reported by overlay views that provide a range policy. Each bound is
		/// taken as the smallest minimum or the largest maximum, with null and NaN entries skipped.
		/// An axis view is changed only when at least one of its bounds was found, so AxisRange may
		/// carry a null side. For example, overlays reporting minY 3 and 7 and maxY 12 give a y
		/// range of (3, 12), and the x axis is left unchanged.
		/// </summary>
		private void PerformOverlayExtending()
		{
			var xMinValues = new List<double>();
			var xMaxValues = new List<double>();
			var yMinValues = new List<double>();
			var yMaxValues = new List<double>();
			this._traverseOverlayView<IHitItem>((overlayView, context) =>
			{
				if (overlayView is IRangePolicyProvider)
				{
					var overlayLayoutPolicy = overlayView as IRangePolicyProvider;
					if (overlayLayoutPolicy != null)
					{
						var rangePolicy = overlayLayoutPolicy.buildRangePolicy();
						if (rangePolicy != null)
						{
							var range = rangePolicy.getOverlayRange(null, null, null, null);
							if (range != null)
							{
								if (range.minX.HasValue && !NumberUtil.isNaN(range.minX))
								{
									ArrayExtensions.Append(xMinValues, new[] { range.minX.Value });
								}

								if (range.maxX.HasValue && !NumberUtil.isNaN(range.maxX))
								{
									ArrayExtensions.Append(xMaxValues, new[] { range.maxX.Value });
								}

								if (range.minY.HasValue && !NumberUtil.isNaN(range.minY))
								{
									ArrayExtensions.Append(yMinValues, new[] { range.minY.Value });
								}

								if (range.maxY.HasValue && !NumberUtil.isNaN(range.maxY))
								{
									ArrayExtensions.Append(yMaxValues, new[] { range.maxY.Value });
								}
							}
						}
					}
				}
			}, null);

			double? xMin = null;
			if (xMinValues.Count != 0)
			{
				xMin = MathHelper.min(xMinValues.ToArray());
			}

			double? xMax = null;
			if (xMaxValues.Count != 0)
			{
				xMax = MathHelper.max(xMaxValues.ToArray());
			}

			double? yMin = null;
			if (yMinValues.Count != 0)
			{
				yMin = MathHelper.min(yMinValues.ToArray());
			}

			double? yMax = null;
			if (yMaxValues.Count != 0)
			{
				yMax = MathHelper.max(yMaxValues.ToArray());
			}

			// These are the swap-mapped x and y views, so overlay x bounds always go to the x axis
			// whichever side it is drawn on.
			var xAxisView = this._xAxisView();
			var yAxisView = this._yAxisView();
			if (null != xAxisView)
			{
				if ((xMin.HasValue && !NumberUtil.isNaN(xMin)) || (xMax.HasValue && !NumberUtil.isNaN(xMax)))
				{
					xAxisView._applyOverlayDomain(new AxisRange(xMin, xMax));
				}
			}

			if (null != yAxisView)
			{
				if ((yMin.HasValue && !NumberUtil.isNaN(yMin)) || (yMax.HasValue && !NumberUtil.isNaN(yMax)))
				{
					yAxisView._applyOverlayDomain(new AxisRange(yMin, yMax));
				}
			}
		}

		/// <summary>
		/// The layout builder is looked up from the definition's plugins again on each call.
		/// </summary>
		protected IPlotLayout GetCartesianPlotLayout()
		{
			var definition = this._definition;
			return CartesianPlotLayoutBuilders.defaultBuildInCartesianPlotLayoutBuilders()._cartesianPlotLayout(this, definition._plotConfigOption.plugins, definition._pluginCollection);
		}

		protected void LayoutPlot()
		{
			this.GetCartesianPlotLayout()._layout(this);
		}

		protected void LayoutPercentagewise()
		{
			this.GetCartesianPlotLayout()._percentagewise(this);
		}

		protected virtual void LayoutSeriesViews(IChartRenderer renderer, IRectangle availableRectangle, IRenderContext context)
		{
			foreach (var groupView in this.GetGroupViews())
			{
				groupView._layout(renderer, availableRectangle, context);
			}
		}

		public virtual ShowNulls _showNulls()
		{
			return this._definition._plotConfigOption.showNulls;
		}

		public virtual ShowNulls _showNaNs()
		{
			return this._definition._plotConfigOption.showNaNs;
		}

		/// <summary>
		/// A missing inner radius option means 0.
		/// </summary>
		public double _innerRadius()
		{
			double? innerRadius = this._definition._plotConfigOption.innerRadius;
			if (innerRadius.HasValue)
			{
				return innerRadius.Value;
			}

			return 0;
		}

		public double _sweep()
		{
			return this._definition._plotConfigOption.sweep;
		}

		public double _startAngle()
		{
			return this._definition._plotConfigOption.startAngle;
		}

		/// <summary>
		/// An x axis base value, when present, takes the place of any measured gap. Otherwise
		/// distinct x scale values are collected from groups whose x axis is not ordinal and sorted
		/// ascending, and the smallest gap between neighbours is returned. Values 1, 4, 4 and 6
		/// become 1, 4, 6, with gaps 3 and 2, so the result is 2. Fewer than two distinct values
		/// give null.
		/// </summary>
		protected double? ComputeMinDistanceInDimension()
		{
			var xAxisView = this._xAxisView();
			if (xAxisView != null)
			{
				var baseValue = xAxisView._scaleModel._getBaseValue();
				if (baseValue.HasValue)
				{
					return baseValue;
				}
			}

			var xValues = new List<double>();
			foreach (var groupView in this.GetGroupViews())
			{
				if (groupView._getCartesianGroupDataModel().GetXAxis()._getDefinition()._getDefaultScaleType() != ScaleType.Ordinal)
				{
					groupView._traverseCartesianSeriesView<IHitItem>((seriesView, context) =>
					{
						foreach (var pointView in seriesView._getCartesianPointViews())
						{
							var xValue = groupView._getXScaleValue(pointView);
							if (!xValue.HasValue)
							{
								continue;
							}

							if (xValues.IndexOf(xValue.Value) >= 0)
							{
								continue;
							}

							ArrayExtensions.Append(xValues, new[] { xValue.Value });
						}
					}, null);
				}
			}

			ArrayExtensions.SortWith(xValues, (left, right) => left - right);

			double? minDistance = null;
			for (int i = 0; i < xValues.Count - 1; i++)
			{
				double distance = MathHelper.abs(ArrayExtensions.Get(xValues, i + 1) - ArrayExtensions.Get(xValues, i));
				if (!minDistance.HasValue || minDistance.Value > distance)
				{
					minDistance = distance;
				}
			}

			return minDistance;
		}

		public IAxisView _horizontalAxisView()
		{
			return this.__horizontalAxisView;
		}

		public IAxisView _verticalAxisView()
		{
			return this.__verticalAxisView;
		}

		/// <summary>
		/// With swapped axes, x data is on the vertical axis view.
		/// </summary>
		public IAxisView _xAxisView()
		{
			if (!this._getSwapAxes())
			{
				return this._horizontalAxisView();
			}

			return this._verticalAxisView();
		}

		/// <summary>
		/// With swapped axes, y data is on the horizontal axis view.
		/// </summary>
		public IAxisView _yAxisView()
		{
			if (!this._getSwapAxes())
			{
				return this._verticalAxisView();
			}

			return this._horizontalAxisView();
		}

		public IPoint2 _getCenter()
		{
			return this.__center;
		}

		public void _setCenter(IPoint2 center)
		{
			this.__center = center;
		}

		/// <summary>
		/// Radial and polygonal modes use the stored center when one is set. Otherwise the result
		/// is the horizontal midpoint of the plot rectangle; for example, left 10 and width 200
		/// give 110.
		/// </summary>
		public double _cx()
		{
			var axisMode = this._getAxisMode();
			if ((axisMode == AxisMode.Radial || axisMode == AxisMode.Polygonal) && this._getCenter() != null)
			{
				return this._getCenter().x;
			}

			return this._rectangle().left + this._rectangle().width / 2;
		}

		/// <summary>
		/// Same rule as _cx, applied to top and height.
		/// </summary>
		public double _cy()
		{
			var axisMode = this._getAxisMode();
			if ((axisMode == AxisMode.Radial || axisMode == AxisMode.Polygonal) && this._getCenter() != null)
			{
				return this._getCenter().y;
			}

			return this._rectangle().top + this._rectangle().height / 2;
		}

		/// <summary>
		/// Starts from each axis's current two-entry range padding. Every addition that provides
		/// padding is prepared with the renderer, and its entries are folded in with MathHelper.huy
		/// for index 0 and MathHelper.huv for index 1. The results are written back to the
		/// swap-mapped x and y scale models.
		/// </summary>
		private void ApplyAdditionPaddings(IChartRenderer renderer)
		{
			var xRangePadding = this._xAxisView()._scaleModel._getRangePadding();
			var yRangePadding = this._yAxisView()._scaleModel._getRangePadding();

			this._traverseAdditionView<IHitItem>((addition, context) =>
			{
				var paddingProvider = addition.queryInterface(ResourceStrings.LookupString("", 57483)) as IPaddingProvider;
				if (paddingProvider != null)
				{
					paddingProvider._preparePadding(renderer);
					var padding = paddingProvider._xRangePadding();
					if (padding != null)
					{
						ArrayExtensions.Set(xRangePadding, 0, MathHelper.huy(ArrayExtensions.Get(xRangePadding, 0), ArrayExtensions.Get(padding, 0)));
						ArrayExtensions.Set(xRangePadding, 1, MathHelper.huv(ArrayExtensions.Get(xRangePadding, 1), ArrayExtensions.Get(padding, 1)));
					}

					padding = paddingProvider._yRangePadding();
					if (padding != null)
					{
						ArrayExtensions.Set(yRangePadding, 0, MathHelper.huy(ArrayExtensions.Get(yRangePadding, 0), ArrayExtensions.Get(padding, 0)));
						ArrayExtensions.Set(yRangePadding, 1, MathHelper.huv(ArrayExtensions.Get(yRangePadding, 1), ArrayExtensions.Get(padding, 1)));
					}
				}
			}, null);

			this._xAxisView()._scaleModel._setRangePadding(xRangePadding);
			this._yAxisView()._scaleModel._setRangePadding(yRangePadding);
		}

		public virtual void _initAxis()
		{
			foreach (var groupView in this.GetGroupViews())
			{
				groupView._initAxis();
			}
		}

		/// <summary>
		/// Padding is reset to [0, 0] first so values from an earlier pass do not carry over.
		/// Additions then set the padding, and AdjustAxisRanges can only raise its entries.
		/// </summary>
		public void _initAxisScale(IChartRenderer renderer)
		{
			var xAxisView = this._xAxisView();
			var yAxisView = this._yAxisView();
			xAxisView._scaleModel._setRangePadding(new List<double>() { 0, 0 });
			yAxisView._scaleModel._setRangePadding(new List<double>() { 0, 0 });
			this.ApplyAdditionPaddings(renderer);
			this.AdjustAxisRanges();
		}

		/// <summary>
		/// Adds pixel padding so point symbols near the ends of an axis fit inside the plot. This
		/// applies only in cartesian mode with Fit clipping.
		/// </summary>
		protected virtual void AdjustAxisRanges()
		{
			if (this._getAxisMode() != AxisMode.Cartesian)
			{
				return;
			}

			if (this.GetClippingMode() != ClippingMode.Fit)
			{
				return;
			}

			var horizontalAxisView = this._xAxisView();
			var verticalAxisView = this._yAxisView();

			// The x domain padding and the reversal of both axes are saved, then neutralised
			// during the measurement, and restored at the end.
			var xDomainPadding = horizontalAxisView._scaleModel._getDomainPadding();
			var xReserved = horizontalAxisView._scaleModel._getReversed();
			var yReserved = verticalAxisView._scaleModel._getReversed();

			horizontalAxisView._scaleModel._setDomainPadding(new List<double>() { 0, 0 });
			horizontalAxisView._scaleModel._setReversed(false);
			verticalAxisView._scaleModel._setReversed(false);

			var x1 = horizontalAxisView._scaleModel._getRange();
			var y1 = verticalAxisView._scaleModel._getRange();

			// Copies of the pixel ranges, taken before any in-place reversal, are what get
			// restored at the end.
			var x2 = ArrayExtensions.slice(x1);
			var y2 = ArrayExtensions.slice(y1);

			if (this._getSwapAxes())
			{
				ArrayExtensions.reverse(x1);
				ArrayExtensions.reverse(y1);
				horizontalAxisView._scaleModel._setRange(x1);
				verticalAxisView._scaleModel._setRange(y1);
			}

			var j1 = horizontalAxisView._scaleModel._scale._valueRange();
			var j2 = verticalAxisView._scaleModel._scale._valueRange();

			// A missing bound of a value range is read as 0.
			var xmax = j1.Maximum ?? 0;
			var xmin = j1.Minimum ?? 0;
			var ymax = j2.Maximum ?? 0;
			var ymin = j2.Minimum ?? 0;

			double xSpan = xmax - xmin;
			double ySpan = ymax - ymin;

			double xMinPadding = 0;
			double xMaxPadding = 0;
			double yMinPadding = 0;
			double yMaxPadding = 0;

			// Starting values come from EmbeddedArrays. A point replaces them only when it sets a
			// larger overflow on the matching side.
			double xMinDistance = EmbeddedArrays.GetDouble(2);
			double xMaxDistance = EmbeddedArrays.GetDouble(2);
			double yMinDistance = EmbeddedArrays.GetDouble(2);
			double yMaxDistance = EmbeddedArrays.GetDouble(2);
			double xMinSize = EmbeddedArrays.GetDouble(2);
			double xMaxSize = EmbeddedArrays.GetDouble(2);
			double yMinSize = EmbeddedArrays.GetDouble(2);
			double yMaxSize = EmbeddedArrays.GetDouble(2);

			double xMinOverflow = 0;
			double xMaxOverflow = 0;
			double yMinOverflow = 0;
			double yMaxOverflow = 0;

			foreach (var groupView in this.GetGroupViews())
			{
				foreach (var seriesView in groupView._getCartesianSeriesViews())
				{
					foreach (var pointView in seriesView._getCartesianPointViews())
					{
						// Points already outside the axis ranges do not drive the padding.
						if (pointView.valueIsOutOfAxesRange)
						{
							continue;
						}

						// The symbol size is scaled by the legend size when one exists, and half
						// of it is the reach from the point's center. Symbol size 10 with legend
						// size 1.5 gives 15, so the half size is 7.5.
						double? legendSize = pointView._getLegendSize();
						double symbolSize = pointView._getStyleSymbolSize();
						double? size = legendSize.HasValue ? symbolSize * legendSize : symbolSize;
						double halfSize = size.Value * 0.5;

						// A zero-length x pixel range is skipped.
						if (ArrayExtensions.Get(x1, 0) != ArrayExtensions.Get(x1, 1))
						{
							double xValue = groupView._getXScaleValue(pointView) ?? 0;
							double xPosition = horizontalAxisView._scaleModel._value(xValue) ?? 0;

							double distanceToMin = xValue - xmin;
							double distanceToMax = xmax - xValue;

							double pixelsToMin = xPosition - ArrayExtensions.Get(x1, 0);
							double pixelsToMax = ArrayExtensions.Get(x1, 1) - xPosition;

							// Overflow is the half size minus the point's pixel distance to that
							// end. Only the point with the largest overflow on each side is kept,
							// with its data distance and size. A point 3 px from the min end with
							// half size 7.5 overflows by 4.5.
							if (halfSize - pixelsToMin > xMinOverflow)
							{
								xMinDistance = distanceToMin;
								xMinSize = halfSize;
								xMinOverflow = halfSize - pixelsToMin;
							}

							if (halfSize - pixelsToMax > xMaxOverflow)
							{
								xMaxDistance = distanceToMax;
								xMaxSize = halfSize;
								xMaxOverflow = halfSize - pixelsToMax;
							}
						}

						double yDistanceToMin = EmbeddedArrays.GetDouble(2);
						double yDistanceToMax = EmbeddedArrays.GetDouble(2);
						double yPixelsToMin = EmbeddedArrays.GetDouble(2);
						double yPixelsToMax = EmbeddedArrays.GetDouble(2);
						if (ArrayExtensions.Get(y1, 0) != ArrayExtensions.Get(y1, 1))
						{
							// The y position uses the larger of the displayed value and its
							// previous value, or the previous value alone when only it exists.
							// When neither exists, the pixel position and data value are both
							// taken as 0.
							var displayValue = pointView._getDisplayValue();

							double? v = null;
							if (displayValue.previous.HasValue)
							{
								v = displayValue.previous.Value;
							}

							if (displayValue.value.HasValue)
							{
								double?[] acc = { displayValue.value.Value, v };
								v = MathHelper.max(acc);
							}

							double? scaled = verticalAxisView._scaleModel._value(v);
							double yPosition = scaled.HasValue ? scaled.Value : 0;
							if (!v.HasValue)
							{
								v = 0;
							}

							yDistanceToMin = v.Value - ymin;
							yDistanceToMax = ymax - v.Value;

							// y1[0] is treated as the pixel at the minimum end and y1[1] as the
							// pixel at the maximum end.
							yPixelsToMin = ArrayExtensions.Get(y1, 0) - yPosition;
							yPixelsToMax = yPosition - ArrayExtensions.Get(y1, 1);
						}

						if (halfSize - yPixelsToMin > yMinOverflow)
						{
							yMinDistance = yDistanceToMin;
							yMinSize = halfSize;
							yMinOverflow = halfSize - yPixelsToMin;
						}

						if (halfSize - yPixelsToMax > yMaxOverflow)
						{
							yMaxDistance = yDistanceToMax;
							yMaxSize = halfSize;
							yMaxOverflow = halfSize - yPixelsToMax;
						}
					}
				}
			}

			// When both ends overflow and the two recorded points share one data position (their
			// distances add up to the span), the paddings are just their half sizes. Otherwise the
			// code solves the two linear equations pmin + (P - pmin - pmax)·a/S = sMin and pmax +
			// (P - pmin - pmax)·b/S = sMax. Here P is the pixel span, S the data span, and a and b
			// the recorded distances. The result places each point exactly its half size from its
			// edge.
			if (xMinOverflow != 0 && xMaxOverflow != 0)
			{
				double xPixelSpan = MathHelper.abs(ArrayExtensions.Get(x1, 1) - ArrayExtensions.Get(x1, 0));
				if (xMinDistance + xMaxDistance == xSpan)
				{
					xMinPadding = xMinSize;
					xMaxPadding = xMaxSize;
				}
				else
				{
					double padding = (xSpan * xMinSize * (xSpan - xMaxDistance) - (xPixelSpan * (xSpan - xMaxDistance) - xSpan * xMaxSize + xPixelSpan * xMaxDistance) * xMinDistance) / ((xSpan - xMinDistance) * (xSpan - xMaxDistance) - xMinDistance * xMaxDistance);
					if (padding > xMinPadding)
					{
						xMinPadding = padding;
					}

					padding = (xSpan * xMaxSize * (xSpan - xMinDistance) - (xPixelSpan * (xSpan - xMinDistance) - xSpan * xMinSize + xPixelSpan * xMinDistance) * xMaxDistance) / ((xSpan - xMinDistance) * (xSpan - xMaxDistance) - xMinDistance * xMaxDistance);
					if (padding > xMaxPadding)
					{
						xMaxPadding = padding;
					}
				}
			}
			else if (xMinOverflow != 0)
			{
				// Only the minimum end overflows: padding is the half size minus the point's
				// current pixel distance P·a/S. With P = 400, S = 100, a = 1 and half size 7.5,
				// that is 7.5 - 4 = 3.5.
				double padding = xMinSize - MathHelper.abs(ArrayExtensions.Get(x1, 1) - ArrayExtensions.Get(x1, 0)) * xMinDistance / xSpan;
				if (padding > xMinPadding)
				{
					xMinPadding = padding;
				}
			}
			else if (xMaxOverflow != 0)
			{
				double padding = xMaxSize - MathHelper.abs(ArrayExtensions.Get(x1, 1) - ArrayExtensions.Get(x1, 0)) * xMaxDistance / xSpan;
				if (padding > xMaxPadding)
				{
					xMaxPadding = padding;
				}
			}

			// Same solution as for x, using the y pixel span and distances.
			if (yMinOverflow != 0 && yMaxOverflow != 0)
			{
				double yPixelSpan = MathHelper.abs(ArrayExtensions.Get(y1, 0) - ArrayExtensions.Get(y1, 1));
				if (yMinDistance + yMaxDistance == ySpan)
				{
					yMinPadding = yMinSize;
					yMaxPadding = yMaxSize;
				}
				else
				{
					double padding = (ySpan * yMinSize * (ySpan - yMaxDistance) - (yPixelSpan * (ySpan - yMaxDistance) - ySpan * yMaxSize + yPixelSpan * yMaxDistance) * yMinDistance) / ((ySpan - yMinDistance) * (ySpan - yMaxDistance) - yMinDistance * yMaxDistance);
					if (padding > yMinPadding)
					{
						yMinPadding = padding;
					}

					padding = (ySpan * yMaxSize * (ySpan - yMinDistance) - (yPixelSpan * (ySpan - yMinDistance) - ySpan * yMinSize + yPixelSpan * yMinDistance) * yMaxDistance) / ((ySpan - yMinDistance) * (ySpan - yMaxDistance) - yMinDistance * yMaxDistance);
					if (padding > yMaxPadding)
					{
						yMaxPadding = padding;
					}
				}
			}
			else if (yMinOverflow != 0)
			{
				double padding = yMinSize - MathHelper.abs(ArrayExtensions.Get(y1, 0) - ArrayExtensions.Get(y1, 1)) * yMinDistance / ySpan;
				if (padding > yMinPadding)
				{
					yMinPadding = padding;
				}
			}
			else if (yMaxOverflow != 0)
			{
				double padding = yMaxSize - MathHelper.abs(ArrayExtensions.Get(y1, 0) - ArrayExtensions.Get(y1, 1)) * yMaxDistance / ySpan;
				if (padding > yMaxPadding)
				{
					yMaxPadding = padding;
				}
			}

			// The computed padding only raises the existing range padding entries and never lowers
			// them. A null padding list is left as it is.
			var dcB8 = horizontalAxisView._scaleModel._getRangePadding();
			if (dcB8 != null && xMinPadding > ArrayExtensions.Get(dcB8, 0))
			{
				ArrayExtensions.Set(dcB8, 0, xMinPadding);
			}

			if (dcB8 != null && xMaxPadding > ArrayExtensions.Get(dcB8, 1))
			{
				ArrayExtensions.Set(dcB8, 1, xMaxPadding);
			}

			horizontalAxisView._scaleModel._setRangePadding(dcB8);

			var dcB7 = verticalAxisView._scaleModel._getRangePadding();
			if (dcB7 != null && yMinPadding > ArrayExtensions.Get(dcB7, 0))
			{
				ArrayExtensions.Set(dcB7, 0, yMinPadding);
			}

			if (dcB7 != null && yMaxPadding > ArrayExtensions.Get(dcB7, 1))
			{
				ArrayExtensions.Set(dcB7, 1, yMaxPadding);
			}

			verticalAxisView._scaleModel._setRangePadding(dcB7);

			// Restores the saved domain padding, reversal flags and original pixel ranges, so only
			// the range padding changes.
			horizontalAxisView._scaleModel._setDomainPadding(xDomainPadding);

			horizontalAxisView._scaleModel._setReversed(xReserved);
			verticalAxisView._scaleModel._setReversed(yReserved);

			horizontalAxisView._scaleModel._setRange(x2);
			verticalAxisView._scaleModel._setRange(y2);
		}

		public IRegion _getClippingRegion()
		{
			return this._getClipping();
		}

		/// <summary>
		/// Returns null when no clipping is needed. Cartesian mode uses the axis outline. Other
		/// modes use the bounds of the donut path, or null when the horizontal axis is not radial.
		/// </summary>
		public IRectangle _getOutlineRectangle()
		{
			if (!this.NeedsClipping())
			{
				return null;
			}

			if (this._getAxisMode() == AxisMode.Cartesian)
			{
				return this.GetOutlineBounds();
			}

			var path = this.GetDonutPath();
			if (path != null)
			{
				return PathBoundsBuilder._defaultPathBoundRectangleBuilder._buildPathBoundRectangle(path);
			}

			return null;
		}

		/// <summary>
		/// Unions, across groups, the rectangle spanned by each group's horizontal axis (left and
		/// width) and vertical axis (top and height). Outside Clip mode this outline is grown by
		/// the point outlines.
		/// </summary>
		protected IRectangle GetOutlineBounds()
		{
			IRectangle bounds = null;
			foreach (var groupView in this.GetGroupViews())
			{
				var horizontalAxisView = groupView._horizontalAxisView();
				var verticalAxisView = groupView._verticalAxisView();
				var rectangle = GeometryFactory.buildRectangle(horizontalAxisView._rectangle().left, verticalAxisView._rectangle().top, horizontalAxisView._rectangle().width, verticalAxisView._rectangle().height);

				bounds = bounds == null ? rectangle : RectangleHelper._unionOfRectangles(new IRectangle[] { rectangle, bounds });
			}

			if (this.GetClippingMode() != ClippingMode.Clip)
			{
				return this.ComputeClippedOutline(bounds);
			}

			return bounds;
		}

		/// <summary>
		/// The inner radius option is a fraction of the radius; radius 100 with inner radius 0.4
		/// gives 40.
		/// </summary>
		protected IPath GetDonutPath()
		{
			if (this._horizontalAxisView() is IRadialAxisView radialAxisView)
			{
				double startAngle = radialAxisView._startAngle();
				double centerX = radialAxisView.CenterX;
				double innerRadius = radialAxisView._innerRadius * radialAxisView._radius;
				double centerY = radialAxisView.CenterY;
				double sweep = radialAxisView._sweep;
				double radius = radialAxisView._radius;
				return PathBuilder2._defaultPathBuilder._buildDonutSegment(centerX, centerY, radius, innerRadius, startAngle, sweep);
			}

			return null;
		}

		/// <summary>
		/// Starting from the axis outline, adds every visible, in-range point outline that
		/// intersects the plot rectangle. The state object carries the growing rectangle through
		/// the traversal.
		/// </summary>
		protected virtual IRectangle ComputeClippedOutline(IRectangle outline)
		{
			var plotRectangle = this._rectangle();
			var state = new RectangleState(outline);
			foreach (var groupView in this.GetGroupViews())
			{
				groupView._traverseCartesianSeriesView<IHitItem>((seriesView, context) =>
				{
					foreach (var pointView in seriesView._getCartesianPointViews())
					{
						if (!pointView._isVisible())
						{
							continue;
						}

						var pointOutline = pointView._getOutlineRectangle();
						if (pointView.valueIsOutOfAxesRange)
						{
							continue;
						}

						if (pointOutline.intersectsWith(plotRectangle))
						{
							state._rectangle = RectangleHelper._unionOfRectangles(new IRectangle[] { state._rectangle, pointOutline });
						}
					}
				}, state);
			}

			return state._rectangle;
		}

		/// <summary>
		/// The axes count as restricted when either axis has an explicit min or max, or when any
		/// point was filtered by the data scale. Clipping is needed only when they are restricted
		/// and some point lies outside the axis range. The scan stops as soon as both conditions
		/// are met.
		/// </summary>
		private bool NeedsClipping()
		{
			var horizontalAxisView = this._horizontalAxisView();
			bool isRestricted = false;
			var verticalAxisView = this._verticalAxisView();

			if (horizontalAxisView != null)
			{
				if (horizontalAxisView._getDefinition()._option.max != null || horizontalAxisView._getDefinition()._option.min != null)
				{
					isRestricted = true;
				}
			}

			if (verticalAxisView != null)
			{
				if (verticalAxisView._getDefinition()._option.max != null || verticalAxisView._getDefinition()._option.min != null)
				{
					isRestricted = true;
				}
			}

			bool hasOutOfRangeValues = false;
			foreach (var groupView in this.GetGroupViews())
			{
				foreach (var seriesView in groupView._getCartesianSeriesViews())
				{
					foreach (var pointView in seriesView._getCartesianPointViews())
					{
						if (pointView._dataScaleFilteredType == _DataScaleFilteredType.Filtered)
						{
							isRestricted = true;
						}

						if (pointView.valueIsOutOfAxesRange)
						{
							hasOutOfRangeValues = true;
						}

						if (isRestricted && hasOutOfRangeValues)
						{
							return true;
						}
					}
				}
			}

			return hasOutOfRangeValues && isRestricted;
		}

		/// <summary>
		/// Clip mode always clips. Other modes clip only when NeedsClipping holds. Cartesian mode
		/// clips to the outline rectangle; other modes clip to the donut path region.
		/// </summary>
		protected override IRegion _getClipping()
		{
			IRegion clipping = null;
			if (this.GetClippingMode() != ClippingMode.Clip && !this.NeedsClipping())
			{
				return clipping;
			}

			if (this._getAxisMode() == AxisMode.Cartesian)
			{
				var outlineRectangle = this.GetOutlineBounds();
				if (outlineRectangle != null)
				{
					clipping = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(outlineRectangle.left, outlineRectangle.top, outlineRectangle.width, outlineRectangle.height);
				}
			}
			else
			{
				var path = this.GetDonutPath();
				clipping = RegionBuilder.defaultRegionBuilder.buildPathRegion(path);
			}

			return clipping;
		}

		protected override void FlushPoints(IChartRenderer renderer, IRenderContext context)
		{
			this.pointPainter._flush(renderer, context);
		}

		/// <summary>
		/// Returns the first category value view of the axis that contains the point, or null.
		/// </summary>
		private IChartElement3 _queryRelatedCartesianPlotView(IAxisView axisView, IPoint2 givenPoint)
		{
			if (axisView != null)
			{
				foreach (var valueView in axisView._categoryValueViews())
				{
					if (valueView._contains(givenPoint.x, givenPoint.y))
					{
						return valueView;
					}
				}
			}

			return null;
		}

		/// <summary>
		/// Only the first group's x axis is searched. The hit view is returned only when it is an
		/// ITooltipModel.
		/// </summary>
		public ITooltipModel queryRelatedTooltipViewModel(double x, double y)
		{
			ITooltipModel view = null;
			if (this.GetGroupViews().Count > 0)
			{
				IPoint2 givenPoint = GeometryFactory.buildPoint(x, y);
				var xView = ArrayExtensions.Get(this.GetGroupViews(), 0);
				view = _queryRelatedCartesianPlotView(xView._xAxisView(), givenPoint) as ITooltipModel;
			}

			return view;
		}

		/// <summary>
		/// Same search as for tooltips, keeping the hit only when it is an ITrackerModel.
		/// </summary>
		public ITrackerModel _queryRelatedShowTrackerModel(double x, double y)
		{
			ITrackerModel view = null;
			if (this.GetGroupViews().Count > 0)
			{
				IPoint2 givenPoint = GeometryFactory.buildPoint(x, y);
				var xView = ArrayExtensions.Get(this.GetGroupViews(), 0);
				view = _queryRelatedCartesianPlotView(xView._xAxisView(), givenPoint) as ITrackerModel;
			}

			return view;
		}

		/// <summary>
		/// Every point background is drawn first so it lies beneath everything else. The visual
		/// views list is then sorted in place by the definition's comparer and each view is
		/// rendered in that order.
		/// </summary>
		public override void Draw(IChartRenderer renderer, IRenderContext context)
		{
			int i;
			var layout = this;
			foreach (var groupView in this.GetGroupViews())
			{
				groupView._traverseCartesianSeriesView<IHitItem>((seriesView, traverseContext) =>
				{
					foreach (var pointView in seriesView._getCartesianPointViews())
					{
						pointView._renderBackground(renderer, context);
					}
				}, null);
			}

			var p = this._visualViews;
			ArrayExtensions.SortWith(p, (a, b) => layout._definition._visualViewOrderComparer._compare(a, b));
			for (i = 0; i < p.Count; i++)
			{
				ArrayExtensions.Get(p, i)._render(renderer, context);
			}
		}

		/// <summary>
		/// One resource key resolves to this view; every other key goes to the base class.
		/// </summary>
		public override IInterfaceQueryable queryInterface(string key)
		{
			if (key == ResourceStrings.LookupString("", 60259))
			{
				return this;
			}

			return base.queryInterface(key);
		}

		/// <summary>
		/// Requires a y axis view, a true percentage flag, a scale option, and a scale type of
		/// Percentage.
		/// </summary>
		public bool _isPercentage()
		{
			var valueAxisView = this._yAxisView();
			if (valueAxisView == null)
			{
				return false;
			}

			var yAxisOption = valueAxisView._getDefinition()._option;
			if (yAxisOption.percentage.HasValue && yAxisOption.percentage.Value && yAxisOption.scale != null)
			{
				if (yAxisOption.scale.type.GetValueOrDefault() == ValueScaleType.Percentage)
				{
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// True only when the cluster-or-stack encoding exists and its grouping is Stack.
		/// </summary>
		public bool _isStack()
		{
			var clusterOrStackEncoding = this._definition._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();
			if (clusterOrStackEncoding != null)
			{
				return clusterOrStackEncoding._group == Grouping.Stack;
			}

			return false;
		}

		/// <summary>
		/// Built on first use from the plugin collection, with null as the first argument, and
		/// reused afterwards.
		/// </summary>
		public IValueFormatter _stringFormatting()
		{
			if (this.__stringFormatCore == null)
			{
				this.__stringFormatCore = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, this._definition._pluginCollection);
			}

			return this.__stringFormatCore;
		}

		public SeriesDefinition _getCartesianPlotDefinition()
		{
			return (SeriesDefinition)this._definition;
		}

		public CartesianPlotDataModel _getCartesianPlotDataModel()
		{
			return this.dataSource;
		}

		public void _traverseCartesianGroupView<TContext>(Handler2<CartesianGroupView, TContext> functor, TContext traverseContext) where TContext : IHitItem
		{
			TraverseHelpers._traverseArrayWithTraverseContext<CartesianGroupView, T2, TContext>(functor, this.GetGroupViews(), traverseContext, false);
		}

		/// <summary>
		/// The flat list is filled once, group by group and series by series, through
		/// CollectPointViews; later changes to the series are not reflected in it.
		/// </summary>
		public List<IPointView> _getCartesianPointViews()
		{
			if (this.__cartesianPointViews == null)
			{
				this.__cartesianPointViews = new List<IPointView>();

				foreach (var groupView in this.GetGroupViews())
				{
					groupView._traverseCartesianSeriesView<IHitItem>(new Handler2<ICartesianSeriesView, IHitItem>(this.CollectPointViews), null);
				}
			}

			return ArrayExtensions.asArray<IPointView>(this.__cartesianPointViews);
		}

		/// <summary>
		/// A null symbols option means false.
		/// </summary>
		public virtual bool showSymbol()
		{
			return HashHelper._toNonNullBoolean(this._definition._plotConfigOption.symbols, false);
		}

		public override List<IPointView2> _getPointViews()
		{
			return ArrayExtensions.asArray<IPointView2>(this._getCartesianPointViews());
		}

		/// <summary>
		/// Walks the live group, series and point views on each call rather than the cached flat
		/// list.
		/// </summary>
		public override void _traversePointView<TContext>(Handler2<IPointView2, TContext> functor, TContext context)
		{
			foreach (var groupView in this.GetGroupViews())
			{
				foreach (var seriesView in groupView._getCartesianSeriesViews())
				{
					foreach (var pointView in seriesView._getCartesianPointViews())
					{
						functor(pointView, context);
					}
				}
			}
		}

		/// <summary>
		/// True as soon as any group reports a selection.
		/// </summary>
		public override bool _hasSelection()
		{
			foreach (var groupView in this.GetGroupViews())
			{
				if (groupView._hasSelection())
				{
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// Builds a new list on each read. Series views that CartesianModelConverter cannot convert
		/// are left out.
		/// </summary>
		public List<ICartesianSeriesModel> seriesList
		{
			get {
				List<ICartesianSeriesModel> list = new List<ICartesianSeriesModel>();
				foreach (T2 view in this.GetGroupViews())
				{
					view._traverseCartesianSeriesView<IHitItem>((seriesView, context) =>
					{
						var model = CartesianModelConverter._toCartesianSeriesModel(seriesView);
						if (model != null)
						{
							ArrayExtensions.Append(list, new ICartesianSeriesModel[] { model });
						}
					}, null);
				}

				return list;
			}
		}

		/// <summary>
		/// Appends to the cache that _getCartesianPointViews creates just before calling it.
		/// </summary>
		private void CollectPointViews(ICartesianSeriesView seriesView, IHitItem context)
		{
			foreach (var pointView in seriesView._getCartesianPointViews())
			{
				ArrayExtensions.Append(this.__cartesianPointViews, new IPointView[] { pointView });
			}
		}
	}
}
