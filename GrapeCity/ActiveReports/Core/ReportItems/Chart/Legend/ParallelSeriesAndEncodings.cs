/*
 * Turns chart encoding options into definitions for a chart whose value axis lists several fields,
 * then turns query results into series with one point per field. EncodingsBuilder2 fills a
 * ParallelEncodingContext with category, detail and value definitions, then copies them into an
 * EncodingsDefinition. A value axis naming two or more resolvable fields becomes a
 * MultiFieldEncoding. ValueSeriesBuilder takes that encoding and makes each of its fields a
 * category. It queries the data source and makes one FieldsParallelSeries per returned row,
 * holding one ParallelDataPoint for each field's value in that row.
 */
using System;
using System.Collections.Generic;
using System.Linq;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Each field of the encoding becomes one category, so every series gets one point per field,
	/// in field order.
	/// </summary>
	internal class ValueSeriesBuilder : CategorizedSeriesBase<RankflowEncodingA>
	{
		public ValueSeriesBuilder(PlotDefinition2 plotDefinition, IDataSource2 source, RankflowEncodingA encoding) : base( plotDefinition,  source,  encoding)
		{
		}

		/// <summary>
		/// Builds the select list from every category field plus the optional detail field. Sorting
		/// is only by the detail field. Filters and aggregates are collected, the query runs once,
		/// and each returned item becomes at most one series.
		/// </summary>
		public override void _initialize()
		{
			IQueryBuilder query;
			List<DataFieldOptionBase> fields;
			CategoryValue[] categories;
			int index;
			ChartValue value;
			DataPoint3 point;
			var source = dataSource;
			query = source._getDataSourceDefinition()._buildQuery(source);
			fields = new List<DataFieldOptionBase>();
			// Kept in the inherited categoryValues field because the per-item loop below walks the
			// same array again.
			categoryValues = ArrayExtensions.toArray<CategoryValue>(BuildCategoryValues(source, options));
			categories = categoryValues;
			index = 0;
			for(; index < categories.Length; index += 1)
			{
				var category = categories[index];
				// Selecting every field makes each result item carry one value per field, read
				// back later by field name.
				ArrayExtensions.Append<DataFieldOptionBase>(fields, new DataFieldOptionBase[]{new DataFieldOption(category._getDataFieldDefinition())});
			}
			var sorts = new List<SliceSort>();
			// Only the first detail definition is used; _getSingleFieldDetailDefinition returns
			// null when there are none, and then sorts stay empty.
			var detail = _definition._getGenericEncodingsDefinition()._getSingleFieldDetailDefinition();
			if(detail != null)
			{
				ArrayExtensions.Append<DataFieldOptionBase>(fields, new DataFieldOptionBase[]{new DataFieldOption(detail._dataFieldDefinition)});
				ArrayExtensions.Append<SliceSort>(sorts, new SliceSort[]{new SortingOption(detail._sortDefinition, detail._dataFieldDefinition)});
			}
			var filters = new List<FilterItem>();
			// When the encoding's _excludeNulls flag is false, the named value filter is added
			// over all of the encoding's field definitions.
			if(!options._excludeNulls)
			{
				var fieldDefinitions = ArrayExtensions.asArray<IDataFieldDefinition>(options._getFieldDefinitions());
				ArrayExtensions.Append<FilterItem>(filters, new FilterItem[]{new DataFilterDefinition(NamedFilter._valueFilter, fieldDefinitions)});
			}
			if(options._filterDefinition != null)
			{
				ArrayExtensions.Append<FilterItem>(filters, new FilterItem[]{new DataFilterDefinition(options._filterDefinition, new List<IDataFieldDefinition>())});
			}
			var aggregates = new List<AggregateItem>();
			ArrayExtensions.Append<AggregateItem>(aggregates, ArrayExtensions.toArray<AggregateItem>(GetEncodingAggregates()));
			ArrayExtensions.Append<AggregateItem>(aggregates, ArrayExtensions.toArray<AggregateItem>(GetTextAggregates()));
			ArrayExtensions.Append<AggregateItem>(aggregates, ArrayExtensions.toArray<AggregateItem>(GetTooltipAggregates()));
			ArrayExtensions.Append<AggregateItem>(aggregates, ArrayExtensions.toArray<AggregateItem>(GetExtendAggregates()));
			ArrayExtensions.Append<FilterItem>(filters, ArrayExtensions.toArray<FilterItem>(GetFilterDefinitions()));
			// Steps run in this order on the query builder: filter, orderBy, select, aggregate,
			// then query.
			var items = query.filter(filters).orderBy(sorts).select(fields).aggregate(aggregates).query().items;
			var seriesItems = new List<DataSeries2>();
			foreach(var item in items)
			{
				// Items with no data slices produce no series.
				if(item._dataSlices._getLength() <= 0)
					continue;
				IGroupingKeyDefinition detailValue = null;
				if(detail != null)
				{
					// The detail key is read from the item by the detail field's name and wrapped
					// so the series can expose it as its Key.
					var detailKey = item.ValuesByName._get(detail._dataFieldDefinition._getFieldName());
					detailValue = new DetailValue(detail, detailKey);
				}
				var series = CreateDataSeries(item._dataSlices, options, detailValue);
				var points = new List<DataPoint3>();
				// The loop variables were used up by the select-list loop above, so they are reset
				// before walking the categories again.
				categories = categoryValues;
				index = 0;
				for(; index < categories.Length; index += 1)
				{
					var pointCategory = categories[index];
					// Reads the item's value for this category's field by name. For example,
					// category "Sales" takes ValuesByName["Sales"].
					value = item.ValuesByName._get(pointCategory._getDataFieldDefinition()._getFieldName());
					point = CreateDataPoint(item._dataSlices, series, pointCategory, new DataValue2(value, null, null), item.ValuesByName);
					if(point != null)
					{
						ArrayExtensions.Append<DataPoint3>(points, new DataPoint3[]{point});
					}
				}
				// A series gets no points when the encoding has no fields, and it is then dropped.
				if(points.Count > 0)
				{
					ArrayExtensions.Append<DataPoint3>(series._getParallelPoints(), ArrayExtensions.toArray<DataPoint3>(points));
					if(detail != null)
					{
						// With a detail whose _excludeNulls is set, a row is dropped if any point
						// lacks a value. For example, fields A,B,C with row values 3,null,5 make
						// _isNulls true, so the series is skipped.
						if(!detail._excludeNulls || !series._isNulls())
						{
							ArrayExtensions.Append<DataSeries2>(seriesItems, new DataSeries2[]{series});
						}
					}
					else
					{
						ArrayExtensions.Append<DataSeries2>(seriesItems, new DataSeries2[]{series});
					}
				}
			}
			// Publishes the result through the inherited seriesList field.
			seriesList = ArrayExtensions.toArray<DataSeries2>(seriesItems);
		}

		/// <summary>
		/// The category value is the field name, the label is the field's label, and the index is
		/// the list count before appending. Fields A,B,C therefore get indexes 0,1,2.
		/// </summary>
		protected List<CategoryValue> BuildCategoryValues(IDataSource2 source, RankflowEncodingA encoding)
		{
			var categories = new List<CategoryValue>();
			var fieldDefinitions = encoding._getFieldDefinitions();
			var index = 0;
			for(; index < fieldDefinitions.Length; index += 1)
			{
				var field = fieldDefinitions[index];
				ArrayExtensions.Append<CategoryValue>(categories, new CategoryValue[]{new CategoryItem(ValueConverter2.FromObject(field._getFieldName()), field._label, field, categories.Count)});
			}
			return categories;
		}

		/// <summary>
		/// The extend map is built from the same row values that are also stored on the point.
		/// </summary>
		protected DataPoint3 CreateDataPoint(IDataSlice slice, DataSeries2 series, CategoryValue category, IDimensionValue value, BucketDictionary<string, ChartValue> values)
		{
			return new ParallelDataPoint(series, slice, category, value, BuildExtendMap( values), values);
		}

		protected DataSeries2 CreateDataSeries(IDataSlice slice, RankflowEncodingA encoding, IGroupingKeyDefinition detailValue)
		{
			return new FieldsParallelSeries(this, slice, encoding, detailValue);
		}
	}


	/// <summary>
	/// A point links its series, its category (one field) and that field's value in one row.
	/// </summary>
	internal class ParallelDataPoint : DataPointBase, DataPoint3, IAggregatableItem, IInterfaceQueryable
	{
		private readonly DataSeries2 series;
		private readonly CategoryValue categoryValue;
		private readonly IDimensionValue dimensionValue;

		public ParallelDataPoint(DataSeries2 series, IDataSlice slice, CategoryValue categoryValue, IDimensionValue dimensionValue, System.Collections.Generic.Dictionary<string, ChartValue> extendValues, BucketDictionary<string, ChartValue> values): base( slice,  extendValues,  values)
		{
			this.series = series;
			this.categoryValue = categoryValue;
			this.dimensionValue = dimensionValue;
			StoreCategoryValue();
		}

		/// <summary>
		/// Records the raw value in the point's item dictionary under the category value's string
		/// form, which from BuildCategoryValues is the field name. Nothing is stored when either
		/// the category value or the dimension value is null.
		/// </summary>
		protected void StoreCategoryValue()
		{
			var category = categoryValue;
			var pointValue = dimensionValue;
			if(category._getValue() != null)
			{
				if(pointValue != null)
				{
					DictionaryExtensions.set(GetItems(), category._getValue().toString(), pointValue.rawValue);
				}
			}
		}

		public DataSeries2 _getSeries()
		{
			return series;
		}

		public CategoryValue _getCategoryValue()
		{
			return categoryValue;
		}

		public IDimensionValue _getValue()
		{
			return dimensionValue;
		}
	}


	/// <summary>
	/// Series state shared by the parallel series variants: the point list, the optional detail key
	/// and a gradient color scale that starts null and is set later through _setGradientColorScale.
	/// </summary>
	internal abstract class ParallelSeriesBase<T0> : FilteredElement, DataSeries2, IFilterableSlices, IKeyed<ChartValue> where T0 : IFilterableEncoding
	{
		private readonly ChartContext3 parallelPlot;
		private List<DataPoint3> parallelPoints;
		private readonly IGroupingKeyDefinition detailValue;
		private IColorRangeScale gradientColorScale;
		protected readonly T0 valueDefinition;

		public ParallelSeriesBase(ChartContext3 plot, IDataSlice slice, T0 definition, IGroupingKeyDefinition detail): base( slice)
		{
			parallelPlot = plot;
			parallelPoints = new List<DataPoint3>();
			detailValue = detail;
			gradientColorScale = null;
			valueDefinition = definition;
		}

		/// <summary>
		/// Null when the series was built without a detail field; otherwise the detail's key, which
		/// separates series per detail value.
		/// </summary>
		public ChartValue Key
		{
			get
			{
				if(detailValue != null)
				{
					return detailValue._key();
				}
				return null;
			}
		}

		public GrapeCity.DataVisualization.Options.ElementType type
		{
			get
			{
				return GrapeCity.DataVisualization.Options.ElementType.Vector;
			}
		}

		public ChartContext3 _getParallelPlot()
		{
			return parallelPlot;
		}

		/// <summary>
		/// Returns the live list, not a copy; ValueSeriesBuilder appends points to it after
		/// constructing the series.
		/// </summary>
		public List<DataPoint3> _getParallelPoints()
		{
			return parallelPoints;
		}

		/// <summary>
		/// True as soon as one point's value has no value. An empty point list gives false.
		/// </summary>
		public bool _isNulls()
		{
			foreach(var point in _getParallelPoints())
			{
				var pointValue = point._getValue()._value();
				if(!pointValue.HasValue)
				{
					return true;
				}
			}
			return false;
		}

		public IFilterableEncoding _getValueDefinition()
		{
			return valueDefinition;
		}

		public IGroupingKeyDefinition _getDetailValue()
		{
			return detailValue;
		}

		public IColorRangeScale _getGradientColorScale()
		{
			return gradientColorScale;
		}

		public void _setGradientColorScale(IColorRangeScale scale)
		{
			gradientColorScale = scale;
		}
	}


	/// <summary>
	/// Same as the base, with the encoding typed as a single value-field encoding.
	/// </summary>
	internal class ValueParallelSeries : ParallelSeriesBase<IValueFieldEncoding>
	{
		public ValueParallelSeries(ChartContext3 plot, IDataSlice slice, IValueFieldEncoding definition, IGroupingKeyDefinition detail): base( plot,  slice,  definition,  detail)
		{
		}
	}


	/// <summary>
	/// The series type created by ValueSeriesBuilder, whose encoding lists several fields.
	/// </summary>
	internal class FieldsParallelSeries : ParallelSeriesBase<RankflowEncodingA>
	{
		public FieldsParallelSeries(ChartContext3 plot, IDataSlice slice, RankflowEncodingA definition, IGroupingKeyDefinition detail): base( plot,  slice,  definition,  detail)
		{
		}
	}


	/// <summary>
	/// Value encoding spanning several fields. The identifier and the fallback label are computed
	/// on first use and cached.
	/// </summary>
	internal class MultiFieldEncoding : FilterableEncodingBase, RankflowEncodingA, IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
	{
		private readonly IDataFieldDefinition[] fieldDefinitions;
		private string label;
		private string identifier;

		public MultiFieldEncoding(List<IDataFieldDefinition> fields, bool excludeNulls, IFilterDefinition filter, string fieldLabel): base( excludeNulls,  filter,  null)
		{
			label = fieldLabel;
			fieldDefinitions = ArrayExtensions.toArray<IDataFieldDefinition>(fields);
			identifier = null;
		}

		public IDataFieldDefinition[] _getFieldDefinitions()
		{
			return fieldDefinitions;
		}

		public override string _getIdentifier()
		{
			if(identifier == null)
			{
				// Field names joined with commas, for example "Sales,Cost". The field array is
				// readonly, so the cached string stays consistent.
				var names = ArrayExtensions.Map<string,IDataFieldDefinition>(fieldDefinitions, field => field._getFieldName());
				identifier = ArrayExtensions.Join<string>(names, ",");
			}
			return identifier;
		}

		public override string _getLabel()
		{
			// Used only when no label was passed in. Per-field labels are concatenated with no
			// separator, so "Q1" and "Q2" give "Q1Q2".
			if(label == null)
			{
				var labels = ArrayExtensions.Map<string,IDataFieldDefinition>(fieldDefinitions, field => field._label);
				label = ArrayExtensions.Join<string>(labels, "");
			}
			return label;
		}
	}


	/// <summary>
	/// Extends the base encodings with a category definition, detail definitions and value
	/// definitions. All three are set once in the constructor through private setters.
	/// </summary>
	internal class EncodingsDefinition :  ChartEncodingsBase<ILegendDefinition2, ILegendDefinition2, ILegendDefinition2, ILegendDefinition2, ILegendDefinition2>, IEncodingsDefinition2, IEncodingCollection
	{
		private ISingleFieldFilterDefinition categoryEncodingDefinition;
		private IFilterableEncoding[] valueEncodingDefinitions;
		private IGroupedFieldDefinition[] detailEncodingDefinitions;

		public EncodingsDefinition(IPlotDefinition plotDefinition, ISingleFieldFilterDefinition category, List<IGroupedFieldDefinition> details, List<IFilterableEncoding> values, ILegendDefinition2 color, ILegendDefinition2 shape, ILegendDefinition2 size, ILegendDefinition2 backgroundColor, ILegendDefinition2 lightness, List<IAliasedFieldDefinition> text, List<IAliasedFieldDefinition> tooltip, List<IAliasedFieldDefinition> extend, IFilterDefinition filter): base( plotDefinition,  color,  shape,  size,  backgroundColor,  lightness,  text,  tooltip,  extend,  filter)
		{
			_parallelCategoryEncodingDefinition = category;
			_parallelDetailEncodingDefinitions = ArrayExtensions.toArray<IGroupedFieldDefinition>(details);
			_parallelValueEncodingDefinitions = ArrayExtensions.toArray<IFilterableEncoding>(values);
		}

		public ISingleFieldFilterDefinition _parallelCategoryEncodingDefinition
		{
			get
			{
				return categoryEncodingDefinition;
			}
			private set
			{
				categoryEncodingDefinition = value;
			}
		}

		public IFilterableEncoding[] _parallelValueEncodingDefinitions
		{
			get
			{
				return valueEncodingDefinitions;
			}
			private set
			{
				valueEncodingDefinitions = value;
			}
		}

		public IGroupedFieldDefinition[] _parallelDetailEncodingDefinitions
		{
			get
			{
				return detailEncodingDefinitions;
			}
			private set
			{
				detailEncodingDefinitions = value;
			}
		}

		public ISingleFieldFilterDefinition _getCategoryEncodingDefinition()
		{
			return _parallelCategoryEncodingDefinition;
		}

		/// <summary>
		/// Only the first detail definition is ever used; an empty array yields null, which the
		/// series builder treats as having no detail.
		/// </summary>
		public IGroupedFieldDefinition _getSingleFieldDetailDefinition()
		{
			if(_parallelDetailEncodingDefinitions.Length == 0)
			{
				return null;
			}
			return ArrayExtensions.Get<IGroupedFieldDefinition>(_parallelDetailEncodingDefinitions, 0);
		}
	}


	internal class EncodingsBuilder2 : EncodingDefinitionsBuilder<IEncodingsDefinition2, EncodingContext>
	{
		/// <summary>
		/// The category must be assigned before the values, because BuildValueEncodingDefinition
		/// reads context._categoryEncodingDefinition to decide its fallback. The base call runs
		/// after the three definitions specific to this chart are on the context.
		/// </summary>
		protected override void AssignEncodingDefinitions(IPlotDefinition plotDefinition, EncodingOptions encodingOptions, EncodingContext context)
		{
			context._detailEncodingDefinitions = MapItemsToDefinitions<IGroupSort, IGroupedFieldDefinition>(encodingOptions.details, context, new EncodingFactory<IGroupSort, EncodingContext, IGroupedFieldDefinition>(CreateDetailEncodingDefinition));
			context._categoryEncodingDefinition = encodingOptions.category == null ? null : BuildCategoryEncodingDefinition(encodingOptions.category, context);
			// A missing values list gives an empty definition list rather than null.
			context._valueEncodingDefinitions = encodingOptions.values != null ? BuildValueEncodingDefinitions(plotDefinition, encodingOptions.values, context) : new List<IFilterableEncoding>();
			base.AssignEncodingDefinitions(plotDefinition, encodingOptions, context);
		}

		protected override EncodingContext CreateContext(IPlotDefinition plotDefinition)
		{
			return new ParallelEncodingContext(plotDefinition);
		}

		/// <summary>
		/// Copies the filled context into an immutable definition; ParallelEncodingContext starts
		/// the value and detail lists empty, so they are not null here.
		/// </summary>
		protected override IEncodingsDefinition2 CreateEncodingsDefinition(EncodingContext context)
		{
			return new EncodingsDefinition(context._plotDefinition, context._categoryEncodingDefinition, context._detailEncodingDefinitions, context._valueEncodingDefinitions, context._colorEncodingDefinition, context._shapeEncodingDefinition, context._sizeEncodingDefinition, context._backgroundColorEncodingDefinition, context._lightnessEncodingDefinition, context._textEncodingDefinitions, context._tooltipEncodingDefinitions, context._extendEncodingDefinitions, context._filterEncodingDefinition);
		}

		/// <summary>
		/// Only the first axis is considered, and later axes are ignored. An empty list, a null
		/// first axis or an axis that builds no definition all give an empty result.
		/// </summary>
		protected List<IFilterableEncoding> BuildValueEncodingDefinitions(IPlotDefinition plotDefinition, List<ChartAxis2> axes, EncodingContext context)
		{
			var definitions = new List<IFilterableEncoding>();
			if(axes.Count > 0)
			{
				if(ArrayExtensions.Get<ChartAxis2>(axes, 0) != null)
				{
					var definition = BuildValueEncodingDefinition(ArrayExtensions.Get<ChartAxis2>(axes, 0), context);
					if(definition != null)
					{
						ArrayExtensions.Append<IFilterableEncoding>(definitions, new IFilterableEncoding[]{definition});
					}
				}
			}
			return definitions;
		}

		protected ISingleFieldFilterDefinition BuildCategoryEncodingDefinition(IDistinctTransform transform, EncodingContext context)
		{
			return BuildCategoryFieldDefinition(transform, context._dataSchema);
		}

		/// <summary>
		/// A multi-field definition is tried first. A single field summed per category is the
		/// fallback, and it is allowed only when a category encoding exists; otherwise the result
		/// is null.
		/// </summary>
		protected IFilterableEncoding BuildValueEncodingDefinition(ChartAxis2 axis, EncodingContext context)
		{
			if(axis == null)
			{
				return null;
			}
			var definition = BuildMultiFieldEncodingDefinition(axis, context._dataSchema);
			if(definition != null)
			{
				return definition;
			}
			if(context._categoryEncodingDefinition != null)
			{
				definition = BuildColorSortedFieldDefinition(axis, context._dataSchema, GrapeCity.DataVisualization.Options.Aggregate.Sum, true);
				if(definition != null)
				{
					return definition;
				}
			}
			return null;
		}

		protected IGroupedFieldDefinition BuildDetailEncodingDefinition(IGroupSort groupSort, EncodingContext context)
		{
			return BuildGroupDefinition(groupSort, context._dataSchema);
		}

		/// <summary>
		/// Replaces a missing color encoding with a NullLegendItem, so callers get an object
		/// instead of null.
		/// </summary>
		protected override ILegendDefinition2 CreateColorEncodingDefinition(IRangeGroup rangeGroup, EncodingContext context)
		{
			var definition = base.CreateColorEncodingDefinition(rangeGroup, context);
			if(definition == null)
			{
				var nullItem = new NullLegendItem(context._plotDefinition);
				return nullItem;
			}
			return definition;
		}

		/// <summary>
		/// The background color encoding is always disabled for this chart.
		/// </summary>
		protected override ILegendDefinition2 CreateBackgroundColorEncodingDefinition(IAggregateSort aggregateSort, EncodingContext context)
		{
			return null;
		}

		/// <summary>
		/// A null or empty field name gives no category. The filter is built only when one is
		/// given, and the sort is built against the field's resolved name.
		/// </summary>
		protected ISingleFieldFilterDefinition BuildCategoryFieldDefinition(IDistinctTransform transform, IDataSchema schema)
		{
			if(transform.field == null || transform.field.Length == 0)
			{
				return null;
			}
			var fieldDefinition = DataFieldDefinitionFactory._buildDataFieldDefinition(transform.field, schema, transform.label);
			if(fieldDefinition != null)
			{
				IFilterDefinition filter = null;
				if(transform.filter != null)
				{
					filter = FilterDefinitionBuilder._defaultFilterDefinitionBuilder._buildFilterDefinition(transform.filter, schema);
				}
				var sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(transform.sort, schema, fieldDefinition._getFieldName(), null);
				return new SingleFieldFilterDefinition(fieldDefinition, transform.excludeNulls, filter, sortDefinition);
			}
			return null;
		}

		/// <summary>
		/// Only axes implementing IFieldFilter qualify. The field expression is decoded into a list
		/// of names, and the label is split on commas and matched to names by position. For
		/// example, names A,B with label "x" give A the label "x" and B a null label.
		/// </summary>
		protected IFilterableEncoding BuildMultiFieldEncodingDefinition(ChartAxis2 axis, IDataSchema schema)
		{
			if(axis is IFieldFilter)
			{
				var fieldFilter = axis as IFieldFilter;
				var fieldNames = DataFieldDefinitionFactory._decodeFieldNameWithFromatExpressionFromParallelFieldExpression(fieldFilter.field);
				var label = fieldFilter.label;
				var labels = label == null ? new List<string>() : PathTemplates._split(label, ",");
				var fieldDefinitions = new List<IDataFieldDefinition>();
				int index;
				for(index = 0; index < fieldNames.Count; index += 1)
				{
					var fieldLabel = index < labels.Count ? ArrayExtensions.Get<string>(labels, index) : null;
					var fieldDefinition = DataFieldDefinitionFactory._buildDataFieldDefinition(ArrayExtensions.Get<string>(fieldNames, index), schema, fieldLabel);
					// Names that fail to resolve are skipped, but label matching still follows the
					// original name position.
					if(fieldDefinition != null)
					{
						ArrayExtensions.Append<IDataFieldDefinition>(fieldDefinitions, new IDataFieldDefinition[]{fieldDefinition});
					}
				}
				IFilterDefinition filter = null;
				if(fieldFilter.filter != null)
				{
					filter = FilterDefinitionBuilder._defaultFilterDefinitionBuilder._buildFilterDefinition(fieldFilter.filter, schema);
				}
				// With one resolved field this returns null, which lets
				// BuildValueEncodingDefinition fall back to the single-field path.
				if(fieldDefinitions.Count > 1)
				{
					// The whole original label string is passed, so the per-field label join in
					// MultiFieldEncoding applies only when the axis had no label.
					return new MultiFieldEncoding(fieldDefinitions, fieldFilter.excludeNulls, filter, label);
				}
			}
			return null;
		}

		/// <summary>
		/// Wraps BuildDetailEncodingDefinition so it can be passed as the detail factory delegate.
		/// </summary>
		private IGroupedFieldDefinition CreateDetailEncodingDefinition(IGroupSort groupSort, EncodingContext context)
		{
			return BuildDetailEncodingDefinition(groupSort, context);
		}
	}


	/// <summary>
	/// Mutable holder for definitions between AssignEncodingDefinitions and
	/// CreateEncodingsDefinition. The list properties start empty and the category starts null.
	/// </summary>
	internal class ParallelEncodingContext : ChartSeriesBase2, EncodingContext, IEncodingSet
	{
		private ISingleFieldFilterDefinition categoryEncodingDefinition;
		private List<IFilterableEncoding> valueEncodingDefinitions;
		private List<IGroupedFieldDefinition> detailEncodingDefinitions;

		public ParallelEncodingContext(IPlotDefinition plotDefinition): base(plotDefinition)
		{
			_valueEncodingDefinitions = new List<IFilterableEncoding>();
			_detailEncodingDefinitions = new List<IGroupedFieldDefinition>();
		}

		public ISingleFieldFilterDefinition _categoryEncodingDefinition
		{
			get
			{
				return categoryEncodingDefinition;
			}
			set
			{
				categoryEncodingDefinition = value;
			}
		}

		public List<IFilterableEncoding> _valueEncodingDefinitions
		{
			get
			{
				return valueEncodingDefinitions;
			}
			set
			{
				valueEncodingDefinitions = value;
			}
		}

		public List<IGroupedFieldDefinition> _detailEncodingDefinitions
		{
			get
			{
				return detailEncodingDefinitions;
			}
			set
			{
				detailEncodingDefinitions = value;
			}
		}
	}
}
