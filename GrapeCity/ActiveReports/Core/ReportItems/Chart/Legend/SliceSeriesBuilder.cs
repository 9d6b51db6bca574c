/*
 * Builds slice series by running grouped, filtered queries against the data source. _initialize
 * first collects the ordered category items. It then runs an aggregate query grouped by an
 * optional detail field and by the category field. Each result group is matched back to a category
 * item by key, and one point is attached to the right series. Without a detail field everything
 * goes into one series, while with one each detail value gets its own series. Points are then
 * ordered by category index, and series that end up empty are dropped.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SliceSeriesBuilder : CategorizedSeriesBase<IValueFieldEncoding>
	{
		private readonly ISingleFieldFilterDefinition categoryDefinition;
		public SliceSeriesBuilder(PlotDefinition2 chartDefinition, IDataSource2 context, IValueFieldEncoding dataFieldsDefinition, ISingleFieldFilterDefinition categoryFieldDefinition) : base(chartDefinition, context, dataFieldsDefinition)
		{
			categoryDefinition = categoryFieldDefinition;
		}
		
		public override void _initialize()
		{
			var context = dataSource;
			// Category items are built first because the traversals below match every group
			// against them by key.
			categoryValues = BuildCategoryItems(context, options).ToArray();
			var categorySortings = new List<SliceSort>();
			categorySortings.Add(new SortingOption(categoryDefinition._dataSliceSortDefinition, categoryDefinition._dataFieldDefinition));
			var dataFieldSortings = new List<DataGroupDefinition>();
			// The named category filter is attached to the category grouping only when the
			// category excludes nulls.
			var categoryFilter = !categoryDefinition._excludeNulls ? null : NamedFilter._categoryFilter;
			var dataFieldsDefinition = _definition._getGenericEncodingsDefinition()._getSingleFieldDetailDefinition();
			if (dataFieldsDefinition != null)
			{
				// The detail grouping is added before the category grouping, so groups nest as
				// detail, then category. The traversal below treats the top-level groups as
				// series.
				dataFieldSortings.Add(new GroupingOption(new GroupingDefinition(dataFieldsDefinition._dataFieldDefinition, dataFieldsDefinition._sortDefinition, null, default(DateMode?)), null));
			}
			dataFieldSortings.Add(new GroupingOption(new GroupingDefinition(categoryDefinition._dataFieldDefinition, categoryDefinition._sortDefinition, categoryFilter, default(DateMode?)), null));
			var datasFilters = new List<FilterItem>();
			// Null exclusion for values filters on the value field itself. The other filters are
			// given an empty field list.
			if (options._excludeNulls) {
				var nullFilter = options._fieldDefinition;
				datasFilters.Add(new DataFilterDefinition(NamedFilter._valueFilter, new List<IDataFieldDefinition>() { nullFilter }));
			}
			if (options._filterDefinition != null) {
				datasFilters.Add(new DataFilterDefinition(options._filterDefinition, new List<IDataFieldDefinition>()));
			}
			if (categoryDefinition._filterDefinition != null) {
				datasFilters.Add(new DataFilterDefinition(categoryDefinition._filterDefinition, new List<IDataFieldDefinition>()));
			}
			var aggregates = new List<AggregateItem>();
			var dataFieldDefinition = options._fieldDefinition;
			var dataAggregate = options._aggregate;
			var dataCalculation = dataAggregate.HasValue ? dataAggregate.Value : default(Aggregate);
			// This string is both the aggregate's name and the key used below to read each group's
			// aggregated value from ValuesByName.
			var format = OptionEnumConverters._toStringFromAggregate(dataCalculation) + "(" + dataFieldDefinition._getFieldName();
			aggregates.Add(new AggregateFieldDefinition(dataFieldDefinition, dataCalculation, format));
			aggregates.AddRange(GetEncodingAggregates());
			aggregates.AddRange(GetTextAggregates());
			aggregates.AddRange(GetTooltipAggregates());
			aggregates.AddRange(GetExtendAggregates());
			datasFilters.AddRange(GetFilterDefinitions());
			var groups = context._getDataSourceDefinition()._buildQuery(context)
			.filter(datasFilters)
			.orderBy(categorySortings)
			.groupBy(dataFieldSortings)
			.aggregate(aggregates)
			.query().groups;
			List<DataSeries2> allSeries = new List<DataSeries2>();
			if (dataFieldsDefinition != null) {
				// Detail series come from a separate query grouped on the detail field alone.
				foreach (var detailSeries in BuildGroupedSeries(context, dataFieldsDefinition))
				{
					allSeries.Add(detailSeries);
				}
				// With a null parent, the callback returns the series whose detail key equals the
				// group key, or null if none matches. With a non-null parent, it adds a point to
				// that series and returns null.
				TreeTraversal._traverseGrouping<DataSeries2, IDataSourceSlices>(groups, null, 0, (parallelDataSlice, categoryGroup, index) => {
					if (parallelDataSlice == null) {
						foreach (var seriesItem in allSeries) {
							if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(seriesItem._getDetailValue()._key(), categoryGroup.Key)) {
								return seriesItem;
							}
						}
						return null;
					}
					foreach (var category in categoryValues) {
						// Only the first category item with an equal key gets a point. A group
						// whose key matches no item adds nothing.
						if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(category._getValue(), categoryGroup.Key)) {
							var aggregatedValue = categoryGroup.ValuesByName._get(format);
							var parallelPoint = CreateSeriesPoint(categoryGroup._dataSlices, parallelDataSlice, category, new DataValue2(aggregatedValue, null, null), categoryGroup.ValuesByName);
							parallelDataSlice._getParallelPoints().Add(parallelPoint);
							break;
						}
					}
					return null;
				});
			} else {
				// A single series covers the whole data slice set and collects one point per
				// matching category group.
				var singleSeries = CreateSeries(_dataSlices, options, null);
				allSeries.Add(singleSeries);
				TreeTraversal._traverseDFS<IDataSourceSlices>(groups, (categoryGroup, index) => {
					foreach (var category in categoryValues) {
						if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(category._getValue(), categoryGroup.Key)) {
							var aggregatedValue = categoryGroup.ValuesByName._get(format);
							var parallelPoint = CreateSeriesPoint(categoryGroup._dataSlices, singleSeries, category, new DataValue2(aggregatedValue, null, null), categoryGroup.ValuesByName);
							singleSeries._getParallelPoints().Add(parallelPoint);
							break;
						}
					}
				}, 0);
			}
			foreach (var parallelDataSlice in allSeries) {
				// Sorting by category index restores the category query's order. For example,
				// points with indices 2, 0, 1 become 0, 1, 2, whatever order the groups arrived
				// in.
				parallelDataSlice._getParallelPoints().Sort((a, b) => a._getCategoryValue()._getIndex() - b._getCategoryValue()._getIndex());
			}
			// Series with no points are dropped. When the detail field excludes nulls, series for
			// which _isNulls is true are dropped as well.
			seriesList = allSeries.Where(categorySeries => {
				if (categorySeries._getParallelPoints().Count > 0) {
					if (dataFieldsDefinition != null) {
						if (!dataFieldsDefinition._excludeNulls || !categorySeries._isNulls()) {
							return true;
						}
					} else {
						return true;
					}
				}
				return false;
			}).ToArray();
		}
		/// <summary>
		/// Runs a filtered, sorted query grouped only by the category field. Each group becomes a
		/// CategoryItem in traversal order, and its index is its position: the third group gets
		/// index 2.
		/// </summary>
		protected List<CategoryValue> BuildCategoryItems(IDataSource2 context, IValueFieldEncoding detailDefinition)
		{
			var detailFieldCategory = categoryDefinition;
			var dataSource = context._getDataSourceDefinition();
			var dataFieldDefinition = detailFieldCategory._dataFieldDefinition;
			var categoryFilter = !detailFieldCategory._excludeNulls ? null : NamedFilter._categoryFilter;
			var categorySortings = new List<SliceSort>();
			categorySortings.Add(new SortingOption(detailFieldCategory._dataSliceSortDefinition, dataFieldDefinition));
			var dataFieldSortings = new List<DataGroupDefinition>();
			dataFieldSortings.Add(new GroupingOption(new GroupingDefinition(dataFieldDefinition, detailFieldCategory._sortDefinition, categoryFilter, default(DateMode?)), null));
			var dataSliceCaptions = new List<CategoryValue>();
			var dataSliceFilters = new List<FilterItem>();
			if (detailFieldCategory._filterDefinition != null) {
				dataSliceFilters.Add(new DataFilterDefinition(detailFieldCategory._filterDefinition, new List<IDataFieldDefinition>()));
			}
			dataSliceFilters.AddRange(GetFilterDefinitions());
			var groups = dataSource._buildQuery(context)
			.filter(dataSliceFilters)
			.orderBy(categorySortings)
			.groupBy(dataFieldSortings)
			.query().groups;
			// When a format builder exists, the caption uses the category field's format.
			// Otherwise it is the key's toString, or null for a null key.
			var format = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, pluginCollection);
			TreeTraversal._traverseDFS<IDataSourceSlices>(groups, (categoryGroup, index) => {
				var caption = categoryGroup.Key;
				var categoryCaption = format != null ?
				format.format(dataFieldDefinition._format, caption, null) : caption != null ?
				caption.toString() : null;
				// Each item takes the value encoding's field definition, not the category field's.
				dataSliceCaptions.Add(new CategoryItem(caption, categoryCaption, detailDefinition._fieldDefinition, dataSliceCaptions.Count));
			}, 0);
			return dataSliceCaptions;
		}
		/// <summary>
		/// Creates one series per group of the detail field, in that grouping's sort order. Each
		/// series is tagged with a DetailValue holding the group key, which _initialize matches
		/// against category-level group keys.
		/// </summary>
		protected List<DataSeries2> BuildGroupedSeries(IDataSource2 context, IGroupedFieldDefinition dataSeriesDefinition)
		{
			var dataSource = context._getDataSourceDefinition();
			var dataFieldDefinition = dataSeriesDefinition._dataFieldDefinition;
			var categoryAxisItems = new List<DataSeries2>();
			var filters = new List<FilterItem>();
			var dataFieldSortings = new List<DataGroupDefinition>();
			dataFieldSortings.Add(new GroupingOption(new GroupingDefinition(dataFieldDefinition, dataSeriesDefinition._sortDefinition, null, default(DateMode?)), null));
			filters.AddRange(GetFilterDefinitions());
			var groups = dataSource._buildQuery(context)
			.filter(filters)
			.groupBy(dataFieldSortings)
			.query().groups;
			TreeTraversal._traverseDFS<IDataSourceSlices>(groups, (categoryGroup, index) => {
				var categoryAxisItem = CreateSeries(categoryGroup._dataSlices, options, new DetailValue(dataSeriesDefinition, categoryGroup.Key));
				categoryAxisItems.Add(categoryAxisItem);
			}, 0);
			return categoryAxisItems;
		}
		/// <summary>
		/// Builds the extend map from the group's values and wraps it into a SliceDataPoint with
		/// the slices, owning series, category item and aggregated value. Adding the point to the
		/// series is left to the caller.
		/// </summary>
		protected DataPoint3 CreateSeriesPoint(IDataSlice dataSlice, DataSeries2 categoryAxisItem, CategoryValue dataSliceCaption, IDimensionValue value, BucketDictionary<string, ChartValue> item)
		{
			return new SliceDataPoint(categoryAxisItem, dataSlice, dataSliceCaption, value, BuildExtendMap(item), item);
		}
		protected DataSeries2 CreateSeries(IDataSlice parallelDataSlice, IValueFieldEncoding parallelDataFieldDefinition, IGroupingKeyDefinition categoryCaption)
		{
			return new SliceSeries(this, parallelDataSlice, parallelDataFieldDefinition, categoryCaption);
		}
	}
}
