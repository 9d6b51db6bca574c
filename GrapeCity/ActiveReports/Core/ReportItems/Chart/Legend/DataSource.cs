/*
 * Builds and slices the chart's tabular data and supplies small helpers around it.
 * DataSourceFactory._buildDataSource copies each non-null record of a data set into a fresh
 * dictionary, builds a schema from those copies and wraps both in a DataSource whose indexes start
 * as 0..n-1. _buildDataSlices cuts those indexes into a DataSlice, which resolves items by looking
 * its indexes up in the owning source's item list. _buildDataSourceWithSlices turns a slice back
 * into a source that shares the original items and schema but uses the slice's indexes.
 * Grouping-key builders, the node sorter and ValueIndexes work on the values these sources
 * produce.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class PlotPoint : IPointCoordinates
    {
        private readonly double? x;

        private readonly double? y;

        /// <summary>
        /// Either coordinate may be null, and both are stored exactly as given.
        /// </summary>
        public PlotPoint(double? x, double? y)
        {
            this.x = x;
            this.y = y;
        }

        public double? _getX()
        {
            return x;
        }

        public double? _getY()
        {
            return y;
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class PointLabel : ITextContent
    {
        private readonly List<string> parts;

        private readonly IPointView2 point;

        public PointLabel(List<string> parts, IPointView2 point)
        {
            this.parts = parts;
            this.point = point;
        }

        public IPointView2 _point()
        {
            return point;
        }

        /// <summary>
        /// Concatenates the parts with no separator, so ["12", "%"] reads "12%"; a null parts list
        /// gives a null text.
        /// </summary>
        public string Text
        {
            get
            {
                if (parts != null)
                    return ArrayExtensions.Join(parts, "");
                return null;
            }
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class DataModelConverter
    {
        /// <summary>
        /// Gives null both for a null item and for an item whose queried interface isn't an
        /// IExtendedPointData, because of the "as" cast.
        /// </summary>
        public static IExtendedPointData _toPointDataModel(IAggregatableItem item)
        {
            if (item == null)
                return null;
            return item.queryInterface("cxv") as IExtendedPointData;
        }

        /// <summary>
        /// Same pattern as above: null plot or a non-matching queried interface yields null.
        /// </summary>
        public static IExtendedDataRow _toPlotDataModel(IPlotData plot)
        {
            if (plot == null)
                return null;
            return plot.queryInterface("cxu") as IExtendedDataRow;
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class PropertyFilter : IFilterPolicy, IInterfaceQueryable
    {
        /// <summary>
        /// Keeps an item only when the named property's value is non-null, so a property holding 0
        /// or false still passes.
        /// </summary>
        public bool filter(object item, string propertyName)
        {
            return HashHelper._getPropertyValue(item, propertyName) != null;
        }

        /// <summary>
        /// Answers one interface name with itself and every other name with null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string name)
        {
            if (name == "bpm")
                return this;
            return null;
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class DataSlice : IItemsDataSourceHolder, IDataSlice
    {
        /// <summary>
        /// Positions into the owning source's _items list, not into this slice; their order is the
        /// slice's item order.
        /// </summary>
        private List<int> indexes;

        private IItemsDataSource itemsDataSource;

        public DataSlice(IItemsDataSource itemsDataSource, List<int> indexes)
        {
            _itemsDataSource = itemsDataSource;
            _indexes = indexes;
        }

        /// <summary>
        /// Resolves each stored index against the source's items, so indexes [2, 0] yield the third
        /// item and then the first.
        /// </summary>
        public List<object> _getItems()
        {
            return ArrayExtensions.Map(_indexes, GetItemAt);
        }

        public List<int> _indexes
        {
            get
            {
                return indexes;
            }

            private set
            {
                indexes = value;
            }
        }

        public IItemsDataSource _itemsDataSource
        {
            get
            {
                return itemsDataSource;
            }

            private set
            {
                itemsDataSource = value;
            }
        }

        public IDataSource2 _getDataSource()
        {
            return _itemsDataSource;
        }

        /// <summary>
        /// Counts indexes, not source items, and returns the count as a double.
        /// </summary>
        public double _getLength()
        {
            return _indexes.Count;
        }

        private object GetItemAt(int index)
        {
            return ArrayExtensions.Get(_itemsDataSource._items, index);
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class DataSource : IItemsDataSource, IDataSource2, IIndexed
    {
        private readonly IDataSourceBuilder definition;

        /// <summary>
        /// The visible order over _items; the items list itself is never reordered here.
        /// </summary>
        private List<int> indexes;

        private List<object> items;

        private IDataSchema schema;

        public DataSource(IDataSourceBuilder definition, IDataSchema schema, List<object> items, List<int> indexes)
        {
            this.definition = definition;
            _items = items;
            _schema = schema;
            // Must run after _items is assigned, because a null index list is derived from the
            // items.
            _reIndexes(indexes);
        }

        public List<object> _items
        {
            get
            {
                return items;
            }

            private set
            {
                items = value;
            }
        }

        public List<int> _getIndexes()
        {
            return indexes;
        }

        /// <summary>
        /// A null list becomes the identity order over the current items, e.g. three items give [0,
        /// 1, 2]; any other list is taken as is, without range checks.
        /// </summary>
        public void _reIndexes(List<int> newIndexes)
        {
            if (newIndexes == null)
                indexes = ArrayExtensions.Map(_items, (object item, int index) => {
                    return index;
                });
            else
                indexes = newIndexes;
        }

        public IDataSchema _schema
        {
            get
            {
                return schema;
            }

            private set
            {
                schema = value;
            }
        }

        public IDataSourceBuilder _getDataSourceDefinition()
        {
            return definition;
        }

        /// <summary>
        /// Start and end are used only when both are non-null and non-negative; a valid start with
        /// a missing or negative end slices from start onward, and anything else slices the whole
        /// index list.
        /// </summary>
        public IDataSlice _buildDataSlices(int? start = null, int? end = null)
        {
            if (start != null)
                if (start >= 0)
                    if (end != null)
                        if (end >= 0)
                            return new DataSlice(this, ArrayExtensions.slice(indexes, start.Value, end.Value));
            if (start != null)
                if (start >= 0)
                    return new DataSlice(this, ArrayExtensions.slice(indexes, start.Value));
            return new DataSlice(this, ArrayExtensions.slice(indexes));
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class DataSourceFactory : IDataSourceBuilder, IDateStringParserProvider
    {
        private readonly IAggregator2 aggregator;

        private readonly IFilterPolicy firstFilter;

        private readonly IFilterPolicy secondFilter;

        private readonly IDateStringParser dateStringParser;

        public DataSourceFactory(IAggregator2 aggregator, IFilterPolicy firstFilter, IFilterPolicy secondFilter, IDateStringParser dateStringParser)
        {
            this.aggregator = aggregator;
            this.firstFilter = firstFilter;
            this.secondFilter = secondFilter;
            this.dateStringParser = dateStringParser;
        }

        /// <summary>
        /// A null list gives an empty result and null entries are skipped, so the output can be
        /// shorter than the input; each kept record becomes a new dictionary of its property names
        /// and values.
        /// </summary>
        private List<object> ToDictionaries(List<object> values)
        {
            if (values == null)
                return new List<object>();
            List<object> result = new List<object>();
            foreach (var value in values)
                if (value != null)
                {
                    Dictionary<string, object> record = new Dictionary<string, object>();
                    foreach (var propertyName in HashHelper._getPropertyNames(value, true))
                        record[propertyName] = HashHelper._getPropertyValue(value, propertyName);
                    ArrayExtensions.Append(result, record);
                }

            return result;
        }

        /// <summary>
        /// The schema is built from the dictionary copies, not the raw values, and the null index
        /// list makes the new source use identity order.
        /// </summary>
        public IDataSource2 _buildDataSource(IDataSet dataSet)
        {
            DataSchemaBuilder schemaBuilder = new DataSchemaBuilder();
            List<object> items = ToDictionaries(dataSet.values);
            IDataSchema schema = schemaBuilder._buildDataSchema(dataSet.Name, items, dateStringParser);
            return new DataSource(this, schema, items, null);
        }

        /// <summary>
        /// Only DataSlice is understood; the new source gets the same items list and schema as the
        /// slice's source, with the slice's indexes, and any other slice type gives null.
        /// </summary>
        public IDataSource2 _buildDataSourceWithSlices(IDataSlice slice)
        {
            if (slice is DataSlice)
                return new DataSource(this, (slice as DataSlice)._itemsDataSource._schema, (slice as DataSlice)._itemsDataSource._items, (slice as DataSlice)._indexes);
            return null;
        }

        /// <summary>
        /// Queries can only be built over DataSource instances; other sources give null.
        /// </summary>
        public IQueryBuilder _buildQuery(IDataSource2 source)
        {
            if (source is DataSource)
                return new DataQuery(source as DataSource, aggregator, firstFilter, secondFilter);
            return null;
        }

        public IDateStringParser _getDateStringParser()
        {
            return dateStringParser;
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class DateGroupingKeyBuilder : IGroupingKeyBuilder<ChartValue>
    {
        private readonly IDataFieldDefinition dataField;

        private readonly System.Nullable<GrapeCity.DataVisualization.Options.DateMode> dateMode;

        public DateGroupingKeyBuilder(IDataFieldDefinition dataField, System.Nullable<GrapeCity.DataVisualization.Options.DateMode> dateMode = null)
        {
            this.dataField = dataField;
            this.dateMode = dateMode;
        }

        /// <summary>
        /// Date values are bucketed by the date mode when one was given; non-date values, and all
        /// values when no mode is set, are returned unchanged.
        /// </summary>
        public ChartValue _buildGroupingKey(object item)
        {
            ChartValue value = DataFieldHelper._toValue(dataField._getDataField(), item);
            if (ValueConverter2.IsDateValue(value))
                if (dateMode != null)
                    return (ChartValue)ChartDateHelpers._groupByDateMode(ValueConverter2.ToDate(value), dateMode.Value);
            return value;
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class CompositeGroupingKeyBuilder : IGroupingKeyBuilder<ChartValue>
    {
        private readonly List<IDataFieldDefinition> dataFields;

        public CompositeGroupingKeyBuilder(List<IDataFieldDefinition> dataFields)
        {
            this.dataFields = dataFields;
        }

        /// <summary>
        /// Reads every field's value in list order and joins them with " - ", so two fields holding
        /// A and B give "A - B".
        /// </summary>
        public ChartValue _buildGroupingKey(object item)
        {
            List<ChartValue> values = new List<ChartValue>();
            foreach (var field in dataFields)
            {
                ChartValue value = DataFieldHelper._toValue(field._getDataField(), item);
                ArrayExtensions.Append(values, value);
            }

            return (ChartValue)ArrayExtensions.Join(values, " - ");
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class DataSliceSorter<T0> where T0 : ChartDataNode
    {
        private readonly ISortOrder sortOrder;

        private readonly IAggregator2 aggregator;

        public DataSliceSorter(ISortOrder sortOrder, IAggregator2 aggregator)
        {
            this.sortOrder = sortOrder;
            this.aggregator = aggregator;
        }

        /// <summary>
        /// Sorts the given list in place and returns that same list; with no sort order the list is
        /// returned untouched.
        /// </summary>
        public List<T0> Sort(List<T0> nodes)
        {
            if (sortOrder != null)
            {
                ArrayExtensions.SortWith(nodes, (T0 first, T0 second) => {
                    return CompareNodes(first, second, sortOrder);
                });
                return nodes;
            }
            return nodes;
        }

        /// <summary>
        /// For an aggregated sort definition, both nodes' data slices are aggregated over the
        /// sort's field and aggregate, and the results are compared; otherwise the node keys are
        /// compared directly.
        /// </summary>
        private double CompareNodes(T0 first, T0 second, ISortOrder order)
        {
            double result = 0d;
            if (order != null)
            {
                if (order is IAggregatedSortDefinition)
                {
                    IAggregatedSortDefinition aggregatedOrder = order as IAggregatedSortDefinition;
                    ChartValue firstValue = AggregateCalculator._defaultAggregate._aggregate(aggregator, first._getDataSlices(), aggregatedOrder._dataField, aggregatedOrder._aggregate, null);
                    ChartValue secondValue = AggregateCalculator._defaultAggregate._aggregate(aggregator, second._getDataSlices(), aggregatedOrder._dataField, aggregatedOrder._aggregate, null);
                    result = DataValueComparer._defaultDataValueTypeComparer._compare(firstValue, secondValue);
                }
                else
                    result = DataValueComparer._defaultDataValueTypeComparer._compare(first.Key, second.Key);
            }
            // Descending order flips the sign and flattens it to ±1: an ascending result of 3.5
            // becomes -1, and 0 stays 0.
            if (!order._isAscending)
                if (result > 0d)
                    result = -1d;
                else if (result < 0d)
                    result = 1d;
            return result;
        }
    }

    /// <summary>
    /// @internal @hidden
    /// </summary>
    internal class ValueIndexes<T0>
    {
        private T0 value;

        private List<int> indexes;

        /// <summary>
        /// Starts with the first position the value was seen at; AddIndex appends later positions,
        /// duplicates included.
        /// </summary>
        public ValueIndexes(T0 value, int index)
        {
            Value = value;
            Indexes = new List<int>() {index};
        }

        public T0 Value
        {
            get
            {
                return value;
            }

            private set
            {
                this.value = value;
            }
        }

        public List<int> Indexes
        {
            get
            {
                return indexes;
            }

            private set
            {
                indexes = value;
            }
        }

        public void AddIndex(int index)
        {
            ArrayExtensions.Append(Indexes, index);
        }
    }
}
