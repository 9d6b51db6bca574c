/*
 * Builds and keeps one error-bar view for each point of a point group, and reports the value range
 * those bars cover. `_createOrUpdateItems` pulls the group's X or Y values, has a variability
 * calculator turn them into results, and adjusts each result's offsets and join value. It then
 * updates or appends a view per point and marks as filtered any point that fails the option's
 * detail-key or field test. `_range` later reads the views back, and `_bindPointView` forwards
 * binding to every view. The `results` list and the item view list stay between calls, so views
 * are reused on later updates.
 */
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CartesianSeriesItems<TOption, TDefinition, TModel> : IOverlayGroupView
		where TOption : IErrorBar where TDefinition : IOverlayDefinition where TModel : ICartesianOverlayView, IDefinitionProvider<TDefinition>, IDataSource<TOption>
	{
		private readonly PointGroupDescriptor pointGroup;
		/// <summary>
		/// Indexed by the position of the point in the point group, so entry i belongs to point
		/// view i.
		/// </summary>
		private readonly List<IErrorBarPointView> itemViews;
		private readonly GroupView groupView;
		private List<IVariabilityResult> results;
		protected readonly TModel model;
		public CartesianSeriesItems(TModel model, GroupView groupView, PointGroupDescriptor pointGroup)
		{
			this.model = model;
			this.pointGroup = pointGroup;
			itemViews = new List<IErrorBarPointView>();
			this.groupView = groupView;
		}
		/// <summary>
		/// Returns [min, max] over the join values and their bar ends, or null when no view is left
		/// after skipping those with no join value, filtered ones and unattached ones. Example,
		/// direction neither Plus nor Minus, join 10, plus 2, minus 3: min becomes 7 and max 12.
		/// </summary>
		public List<double?> _range(List<IErrorBarPointView> views)
		{
			double? min = default, max = default;
			List<IVariabilityResult> collected = new List<IVariabilityResult>();
			foreach (IErrorBarPointView view in views)
			{
				IVariabilityResult result = view._varibility();
				double? join = result.JoinValue;
				if (!join.HasValue)
				{
					continue;
				}
				if (view._filtered)
				{
					continue;
				}
				if (!view._attached())
				{
					continue;
				}
				ArrayExtensions.Append(collected, result);
			}
			if (collected.Count > 0)
			{
				TOption option = GetOption();
				// Both bounds start at the first join value, so a bar whose offsets are NaN still
				// counts its join point.
				min = ArrayExtensions.Get(collected, 0).JoinValue;
				ErrorBarDirection direction = option.direction;
				max = ArrayExtensions.Get(collected, 0).JoinValue;
				foreach (IVariabilityResult item in collected)
				{
					// A Minus-only direction ignores the plus offset, and a Plus-only direction
					// (below) ignores the minus offset.
					if (direction != ErrorBarDirection.Minus && !NumberUtil.isNaN(item.PlusValue))
					{
						if (item.JoinValue.HasValue)
						{
							min = MathHelper.min(new double?[] {
										item.JoinValue + item.PlusValue,
										item.JoinValue,
										min
									});
							max = MathHelper.max(new double?[] {
										item.JoinValue + item.PlusValue,
										item.JoinValue,
										max
									});
						}
					}
					if (direction != ErrorBarDirection.Plus && !NumberUtil.isNaN(item.minus))
					{
						if (item.JoinValue.HasValue)
						{
							min = MathHelper.min(new double?[] {
										item.JoinValue - item.minus,
										item.JoinValue,
										min
									});
							max = MathHelper.max(new double?[] {
										item.JoinValue - item.minus,
										item.JoinValue,
										max
									});
						}
					}
				}
				return new List<double?>() { min, max };
			}
			return null;
		}
		protected TOption GetOption()
		{
			TModel source = model;
			TOption option = source._getOption();
			return option;
		}
		private IChartSeriesData ExtractSeriesData(bool percent)
		{
			// `percent` is true only for a `PercentFormula` calculator.
			IChartSeriesData data = TrendlineDataExtractor.extract(pointGroup, percent, false);
			return data;
		}
		private bool IsPercentFormula(IVariabilityCalculator calculator)
		{
			bool result = calculator is PercentFormula;
			return result;
		}
		private bool IsValueCalculator(IVariabilityCalculator calculator)
		{
			bool result = (calculator is ErrorValueCalculator || calculator is FixedErrorCalculator);
			return result;
		}
		public List<IErrorBarPointView> _itemViews()
		{
			List<IErrorBarPointView> views = itemViews;
			return views;
		}
		private bool MatchesField(IPointView pointView)
		{
			// A null field list accepts every series; otherwise the series' value definition must
			// be in the list, and a series without one is rejected.
			IErrorBar option = GetOption();
			if (option.field == null)
			{
				return true;
			}
			string valueDefinition = pointView._getCartesianSeriesView().valueDefinition;
			if (valueDefinition != null)
			{
				return ArrayExtensions.indexOf(option.field, valueDefinition) >= 0;
			}
			return false;
		}
		private bool ContainsDetailKey(IPointView pointView)
		{
			IErrorBar option = GetOption();
			IPlotDefinition definition = pointView._getPlotDefinition();
			bool contains = BuiltInOverlayDetailKeys._buildInOverlayDetailKeys()._overlayDetailKey(definition._plotConfigOption.plugins, definition._pluginCollection)._containsDetailKey(option.detailKey, pointView._getCartesianSeriesView()._getCartesianSeriesDataModel()._detailValue());
			return contains;
		}
		private bool IsIncluded(IPointView pointView)
		{
			if (pointView != null)
			{
				if (ContainsDetailKey(pointView))
				{
					return MatchesField(pointView);
				}
			}
			return false;
		}
		public void _createOrUpdateItems(IVariabilityCalculator calculator)
		{
			// Stops here, leaving the existing views untouched, when no series data can be
			// extracted.
			IChartSeriesData data = ExtractSeriesData(IsPercentFormula(calculator));
			if (data == null)
			{
				return;
			}
			List<double?> values;
			// Error bars measure Y values when the model is Y-related, and X values otherwise.
			if (model._isYRelated())
			{
				values = data.Ys;
			}
			else
			{
				values = data.Xs;
			}
			if (calculator is ErrorValueCalculator)
			{
				results = ((ErrorValueCalculator)calculator)._calculateBy(values, data.points, model._getCartesianPlotView());
			}
			else
			{
				results = calculator._calculate(values);
			}
			if (results != null)
			{
				// `data.index` lists the point positions that produced a result, in order, and
				// `resultIndex` walks it. Example: with data.index [0, 2], point 0 takes result 0,
				// point 1 gets a null result, and point 2 takes result 1.
				double resultIndex = 0;
				int index;
				IVariabilityResult result = default;
				List<IPointView> pointViews = pointGroup._pointViews();
				for (index = 0; index < pointViews.Count; index += 1)
				{
					IPointView pointView = ArrayExtensions.Get(pointViews, index);
					result = null;
					if (index == ArrayExtensions.Get(data.index, resultIndex))
					{
						result = ArrayExtensions.Get(results, resultIndex++);
						PrepareResult(calculator, result, pointView);
					}
					if (index < itemViews.Count)
					{
						if (ArrayExtensions.Get(itemViews, index) != null)
						{
							ArrayExtensions.Get(itemViews, index)._updateData(result);
						}
						else
						{
							ArrayExtensions.Append(itemViews, CreateItemView(calculator, result, pointView));
						}
					}
					else
					{
						ArrayExtensions.Append(itemViews, CreateItemView(calculator, result, pointView));
					}
					// Runs for every point, including those with a null result, so filtering
					// follows the current option on each update.
					ArrayExtensions.Get(itemViews, index)._filtered = !IsIncluded(pointView);
				}
			}
		}
		private void PrepareResult(IVariabilityCalculator calculator, IVariabilityResult result, IPointView pointView)
		{
			// Only value-based calculators have their offsets rescaled; a percent formula is
			// already computed on percent data.
			if (IsValueCalculator(calculator))
			{
				NormalizePercentage(result, pointView);
			}
			// Unless the calculator supplies its own join value, the bar is anchored at the
			// point's own axis value.
			if (!calculator._replaceJoin())
			{
				if (model._isYRelated())
				{
					result.JoinValue = TrendlineDataExtractor.getAxisYValue(pointView, false, false, false);
				}
				else
				{
					result.JoinValue = TrendlineDataExtractor.getAxisXValue(pointView);
				}
			}
		}
		private void NormalizePercentage(IVariabilityResult result, IPointView pointView)
		{
			double total = default;
			CartesianPlotView3 plotView;
			plotView = model._getCartesianPlotView();
			// Rescaling applies only to a percentage plot measured on Y, where offsets must share
			// the scale of the point's share of its stack.
			if (plotView._isPercentage())
			{
				if (model._isYRelated())
				{
					// Example: values 30 and -10 at the same X give a total of 40, so a plus
					// offset of 4 becomes 0.1.
					total = GetAbsoluteSum(pointView, plotView);
					result.setPlus(result.PlusValue / total);
					result.setMinus(result.minus / total);
				}
			}
		}
		private double GetAbsoluteSum(IPointView pointView, CartesianPlotView3 plotView)
		{
			ErrorBarOffset sum = default;
			RangeAccumulator accumulator = new RangeAccumulator();
			accumulator.owner = this;
			accumulator.origin = TrendlineDataExtractor.getAxisXValue(pointView);
			sum = new ErrorBarOffset();
			plotView._traverseCartesianGroupView<IValueHolder>(new Handler2<CartesianGroupView, IValueHolder>(accumulator.TraverseSeriesView), sum);
			// A zero total returns 1 so the offsets are left unchanged rather than divided by
			// zero.
			if (sum.Value == 0)
			{
				return 1;
			}
			return sum.Value;
		}
		private List<IPointView> GetPointViews(ICartesianSeriesView seriesView)
		{
			List<IPointView> pointViews = seriesView._getCartesianPointViews();
			return pointViews;
		}
		private IErrorBarPointView CreateItemView(IVariabilityCalculator calculator, IVariabilityResult result, IPointView pointView)
		{
			IErrorBarPointView view = default;
			AxisMode mode = default;
			TModel source = model;
			mode = source._getCartesianPlotView()._getAxisMode();
			// Radial and Polygonal axis modes both use the polar view; every other mode uses the
			// Cartesian view.
			if (mode == AxisMode.Radial)
			{
				view = new ErrorBarPolarItemView<TOption, TDefinition, TModel>(model, groupView, calculator, result, pointView);
			}
			else
			{
				if (mode != AxisMode.Polygonal)
				{
					view = new ErrorBarCartesianItemView<TOption, TDefinition, TModel>(model, groupView, calculator, result, pointView);
				}
				else
				{
					view = new ErrorBarPolarItemView<TOption, TDefinition, TModel>(model, groupView, calculator, result, pointView);
				}
			}
			return view;
		}
		public void _bindPointView()
		{
			foreach (IErrorBarPointView view in itemViews)
			{
				view._bindPointView();
			}
		}
		/// <summary>
		/// Carries the X position and the running total through the plot's nested group-then-series
		/// traversal, whose callbacks take only a view and the value holder.
		/// </summary>
		private sealed class RangeAccumulator
		{
			public CartesianSeriesItems<TOption, TDefinition, TModel> owner;
			public double? origin;
			public Handler2<ICartesianSeriesView, IValueHolder> traverseCallback;
			internal void TraverseSeriesView(CartesianGroupView groupView, IValueHolder holder)
			{
				// The series callback is created on first use and cached, so a traversal over many
				// groups reuses one delegate.
				Handler2<ICartesianSeriesView, IValueHolder> callback = traverseCallback;
				if (callback == null)
				{
					callback = traverseCallback = new Handler2<ICartesianSeriesView, IValueHolder>(AccumulateAbsoluteValues);
				}
				groupView._traverseCartesianSeriesView<IValueHolder>(callback, holder);
			}
			internal void AccumulateAbsoluteValues(ICartesianSeriesView seriesView, IValueHolder holder)
			{
				foreach (IPointView point in owner.GetPointViews(seriesView))
				{
					double? x = TrendlineDataExtractor.getAxisXValue(point);
					// Only points at the same X as the origin point add to the total, across every
					// series in every group of the plot.
					if (x != origin)
					{
						continue;
					}
					double? value = point._value();
					if (value.HasValue)
					{
						if (!NumberUtil.isNaN(point._value()))
						{
							// Absolute values are summed, so negative points add to the total
							// instead of cancelling positive ones.
							holder.Value += MathHelper.abs(point._value());
						}
					}
				}
			}
		}
	}
}
