/*
 * Shared base for series in a parallel plot: it turns a DataSeries2 into point views, lays them
 * out, builds the series id and layers style options. FillPointViews creates the views through the
 * abstract CreatePointView, and LayoutCore then stores the series rectangle and lays out each
 * view. The series style is found in the plot's seriesStyles by value field and detail key and is
 * cached after the first match. It is combined with chart, plot, selection and hover styles in a
 * fixed order.
 */
using System.Collections.Generic;

using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Chart.Components.Layout;
using GrapeCity.DataVisualization.Chart.Components.Models;
using GrapeCity.DataVisualization.Chart.Components.Options;
using GrapeCity.DataVisualization.Chart.Components.Views;
using GrapeCity.DataVisualization.Chart.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
	internal abstract class ParallelSeriesBase<TDefinition, TPlotView, TPointView> : SeriesElementBase<TDefinition, TPlotView, TPointView, DataSeries2> 
	, ISeriesView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable, IAnnotationTarget, IAnnotationHost, ParallelSeriesView, ISelectableView, ISwapAxesProvider, ParallelSeriesModel, ISeriesModel where TDefinition : PlotDefinition2 where TPlotView : ParallelPlotView, IDefinitionProvider<TDefinition>
	where TPointView : IParallelPointView
	{
		/// <summary>
		/// Holds the matched series style; it stays null while nothing matches, so the search
		/// reruns on each request.
		/// </summary>
		private SeriesStyleOption cachedSeriesStyle;

		public ParallelSeriesBase(TPlotView owner, DataSeries2 model)
			: base(owner, model) {
		}
		public bool _getSwapAxes() {
			return _owner._getSwapAxes();
		}

		protected abstract TPointView CreatePointView(CategoryValue category, DataPoint3 point);

		/// <summary>
		/// The suffix is built from four parts in this order: the series' position among the
		/// owner's parallel series views, the detail key if any, the value definition's identifier,
		/// and the aggregate's string form for aggregated value fields. The result is then hashed.
		/// Example: position 1, detail key East and identifier Sales are joined in that order, then
		/// an aggregate name if one is set.
		/// </summary>
		protected override string GetIdSuffix() {
			var suffix = ConvertHelper.toString((object)ArrayExtensions.indexOf<ParallelSeriesView>(_owner._getParallelSeriesViews(), (ParallelSeriesView)this));
			IGroupingKeyDefinition detailValue = seriesModel._getDetailValue();
			// The value definition is used without a null check, so every series model must have
			// one.
			IFilterableEncoding valueDefinition = seriesModel._getValueDefinition();
			if (detailValue != null)
				suffix = (ChartValue)suffix + detailValue._key();
			suffix += valueDefinition._getIdentifier();
			if (valueDefinition is IValueFieldEncoding) {
				var aggregate = ((IValueFieldEncoding)(object)valueDefinition)._aggregate;
				if (aggregate != null)
					suffix += OptionEnumConverters._toStringFromAggregate(aggregate.Value);
			}
			return HashHelper._hashCode(suffix != null ? suffix : "");
		}
		protected override DataPointStyleBuilder CreateStyle() {
			return new DataPointStyleBuilder(_getSeriesStyleOption());
		}

		protected override void LayoutCore(IChartRenderer renderer, IRectangle rectangle, IRenderContext context) {
			// A clone is stored so that later changes to the caller's rectangle do not move this
			// series.
			SetRectangle(rectangle.clone());
			LayoutPointViews(renderer, context);
		}

		protected void LayoutPointViews(IChartRenderer renderer, IRenderContext context) {
			foreach (var pointView in GetPointViews())
				pointView._layout(renderer, context);
		}
		protected virtual GrapeCity.DataVisualization.Options.ShowNulls GetShowNullsOption() {
			return _owner._getPlotDefinition()._plotConfigOption.showNulls;
		}

		protected virtual GrapeCity.DataVisualization.Options.ShowNulls GetShowNaNsOption() {
			return _owner._getPlotDefinition()._plotConfigOption.showNaNs;
		}

		/// <summary>
		/// With ShowNulls.Zeros there is one view per plot category, in category order, with a null
		/// point where the series has none; otherwise there is one view per existing point, in
		/// point order. Example: categories A, B and C with points for A and C give three views
		/// under Zeros (B with a null point) and two otherwise. Null views from CreatePointView are
		/// skipped.
		/// </summary>
		protected override void FillPointViews(List<TPointView> pointViews, DataSeries2 series) {
			var points = series._getParallelPoints();
			if (GetShowNullsOption() == GrapeCity.DataVisualization.Options.ShowNulls.Zeros) {
				TPlotView owner = _owner;
				var categories = owner._getParallelPlotDataModel()._getCategoryValues();
				for (int index = 0; index < categories.Length; index++) {
					var category = categories[index];
					DataPoint3 matchingPoint = null;
					foreach (var point in points) {
						// Categories match by reference, not by value, so an equal but separate
						// category object counts as missing; the first matching point wins.
						if ((object)point._getCategoryValue() == (object)category) {
							matchingPoint = point;
							break;
						}
					}
					var pointView = CreatePointView(category, matchingPoint);
					if (pointView != null)
						ArrayExtensions.Append(pointViews, new TPointView[] { pointView });
				}
			}
			else
				foreach (var point in points) {
					var pointView = CreatePointView(point._getCategoryValue(), point);
					if (pointView != null)
						ArrayExtensions.Append(pointViews, new TPointView[] { pointView });
				}
		}
		/// <summary>
		/// A style matches only when the series has a detail value, its value identifier equals
		/// valueField, and its detail key equals key under _isDataEqualsConfigData. Series without
		/// a detail value never match. The first match is returned through the cloner, not as the
		/// configured entry; a null list or no match gives null.
		/// </summary>
		protected SeriesStyleOption FindSeriesStyle(List<SeriesStyleOption> seriesStyles) {
			if (seriesStyles == null)
				return null;
			foreach (var seriesStyle in seriesStyles) {
				if (seriesStyle != null)
					if (seriesModel._getDetailValue() != null)
						if (seriesModel._getValueDefinition()._getIdentifier() == seriesStyle.valueField)
							if (ChartStyleConverter._isDataEqualsConfigData(seriesModel._getDetailValue()._key(), seriesStyle.key))
								return SeriesStyleOptionCloner._seriesStyleOptionCloneMarker._cloneOf(seriesStyle);
			}
			return null;
		}

		protected virtual void ApplyDefaultStyle(IStyle2 style) { }

		protected virtual void ApplyPostStyle(IStyle2 style) { }

		/// <summary>
		/// Options go from broadest to most specific: chart style, plot data-point style, internal
		/// series style, then the matched series style, each applied after the one before.
		/// </summary>
		protected void ApplyStyleOptions(IStyle2 style) {
			IStyle2 target = style; var definition = _getDefinition();
			ChartStyleConverter._applyStyleOption(target, definition._getDvConfigOption().style);
			ChartStyleConverter._applyDataPointStyleOption(style, _getDefinition()._plotConfigOption.style);
			ChartStyleConverter._applyDataPointStyleOption(style, _getInternalSeriesStyleOption());
			ChartStyleConverter._applyDataPointStyleOption(style, _getSeriesStyleOption());
		}
		/// <summary>
		/// Selection styles apply only while something is selected. Selected series get the plot,
		/// chart and optional API selected styles in that order; the others get the chart and then
		/// the plot unselected styles. Hover style is applied last and outside that check.
		/// </summary>
		protected void ApplySelectionStyle(IStyle2 style, IRenderContext context) {
			if (HasSelection()) {
				if (_isSelected()) {
					ChartStyleConverter._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()._plotConfigOption.selectedStyle);
					ChartStyleConverter._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()._getDvConfigOption().selectedStyle);
					if (context.apiSelectedStyle != null)
						ChartStyleConverter._applyDataPointStyleOption(style, context.apiSelectedStyle);
				}
				else {
					ChartStyleConverter._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()._getDvConfigOption().unselectedStyle);
					ChartStyleConverter._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()._plotConfigOption.unselectedStyle);
				}
			}
			if (_isHover())
				ChartStyleConverter._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()._plotConfigOption.hoverStyle);
		}
		/// <summary>
		/// Once a style is found it is never looked up again, so later changes to seriesStyles do
		/// not reach this series.
		/// </summary>
		public override SeriesStyleOption _getSeriesStyleOption() {
			if (cachedSeriesStyle == null)
				cachedSeriesStyle = FindSeriesStyle(_getPlotView()._getPlotDefinition()._plotConfigOption.seriesStyles);
			return cachedSeriesStyle;
		}

		public override IGroupingKeyDefinition _getDetailValue() {
			return seriesModel._getDetailValue();
		}

		public DataSeries2 _getParallelSeriesDataModel() {
			return seriesModel;
		}
		public override IPlotView _getPlotView() {
			return (IPlotView)_owner;
		}
		public ParallelPlotView _getParallelPlotView() {
			return (ParallelPlotView)_owner;
		}
		public IParallelPointView[] _getParallelPointViews() {
			return ArrayExtensions.toArray<IParallelPointView>(ArrayExtensions.asArray<IParallelPointView>(GetPointViews()));
		}

		/// <summary>
		/// True when any point view is selected; a series with no point views reports false.
		/// </summary>
		public bool _hasSelection() {
			foreach (var pointView in GetPointViews())
				if (pointView._isSelected())
					return true;
			return false;
		}

		public ChartValue detail { get { var detailValue = seriesModel._getDetailValue(); return detailValue != null ? detailValue._key() : null; } }

		/// <summary>
		/// Answers Cacabd with this series; all other names go to the base class.
		/// </summary>
		public override IInterfaceQueryable queryInterface(string name) {
			if (name == "Cacabd") return this;
			return base.queryInterface(name);
		}
	}
}
