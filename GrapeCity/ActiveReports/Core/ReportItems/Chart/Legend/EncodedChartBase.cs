/*
 * Builds the plot data for an encoded chart from a plot definition and a data source. The
 * constructor first splits the source into slices for the base class. It then builds a query from
 * the source's definition and aggregates the extend encoding fields. The first result row becomes
 * the extends map. The protected helpers turn the definition's color, shape, size, background
 * color, lightness, text, tooltip, extend and filter encodings into aggregate or filter query
 * items for subclasses to run. Every aggregate is named "aggregate_fieldName", the key format
 * DataPointBase._getAggregateValue also uses. _initialize is an empty virtual hook for subclasses.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class EncodedChartBase<T> : DataSliceBase, IPlotData, IInterfaceQueryable, IExtendedDataRow, IBoundValues, IChartElement2 where T : IPlotDefinition
    {
        private readonly Dictionary<string, ChartValue> _extendsGcObjects; // key : aggregate + fieldName, value : gc-option.
        /// <summary>
        /// Kept after construction so subclasses can query the same source again with their own
        /// aggregates.
        /// </summary>
        protected readonly IDataSource2 dataSource;
        protected readonly PluginRegistry pluginCollection;

        /// <summary>
        /// chart definition.
        /// </summary>
        public T _definition { get; private set; }

        public Dictionary<string, ChartValue> extends => _extendsGcObjects;

        /// <summary>
        /// dataRoot is used before the body runs, by _buildDataSlices in the base call, and
        /// definition is dereferenced for its plugin collection, so neither may be null.
        /// </summary>
        public EncodedChartBase(T definition, IDataSource2 dataRoot) : base(dataRoot._buildDataSlices())
        {
            // set chart core definitions.
            _definition = definition;

            dataSource = dataRoot;

            var queries = new List<AggregateItem>();

            pluginCollection = definition._pluginCollection;

            // Based on the DataSource Definition, generates a query to a DataSet.
            // This query is aggregated and associated with the data in the original DataSet.
            var _ss = dataSource._getDataSourceDefinition()._buildQuery(dataRoot);
            // Add extend.
            queries.AddRange(GetExtendAggregates());

            // Only the extend aggregates are queried here; the encoding, text and tooltip
            // aggregates are left to subclasses through the helpers below.
            var resultSet = _ss.aggregate(queries).query();

            // Only the first result row is read, since the aggregates cover the whole source; with
            // no rows the extends map is empty rather than null.
            if (resultSet.items.Count > 0)
            {
                _extendsGcObjects = BuildExtendMap(resultSet.items[0].ValuesByName);
            }
            else
            {
                _extendsGcObjects = new Dictionary<string, ChartValue>();
            }
        }

        public virtual void _initialize() { }

        #region protected methods

        /// <summary>
        /// Collects one aggregate query item per encoded field across the five legend encodings,
        /// aliased "aggregate_fieldName".
        /// </summary>
        protected List<AggregateItem> GetEncodingAggregates()
        {
            var queryDefinitions = new List<AggregateItem>();

            var definition = _definition;
            var encodingsDefinition = definition._getEncodingsDefinition();

            var colorEncodingDefinition = encodingsDefinition._getColorEncodingDefinition();
            var shapeEncodingDefinition = encodingsDefinition._getShapeEncodingDefinition();
            var sizeEncodingDefinition = encodingsDefinition._getSizeEncodingDefinition();
            var backgroundColorEncodingDefinition = encodingsDefinition._getBackgroundColorEncodingDefinition();
            var lightnessEncodingDefinition = encodingsDefinition._getLightnessEncodingDefinition();

            var encodingDefinitions =
            new List<ILegendDefinition2>(){
                colorEncodingDefinition,
                shapeEncodingDefinition,
                sizeEncodingDefinition,
                backgroundColorEncodingDefinition,
                lightnessEncodingDefinition,
            };

            foreach (var encodingDefinition in encodingDefinitions)
            {
                // A values-style encoding yields one item per listed field, all sharing one
                // aggregate. An aggregate-field encoding yields exactly one item. An encoding that
                // matches neither, including a null one, adds nothing.
                if (encodingDefinition is ILegendValuesDefinition)
                {
                    var valuesNameEncodingDefinition = encodingDefinition as ILegendValuesDefinition;
                    var aggregate = valuesNameEncodingDefinition._getValuesNameLegendEncodingDefinition()._getAggregate();

                    foreach (var fieldDefinition in valuesNameEncodingDefinition._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions)
                    {
                        var alias = OptionEnumConverters._toStringFromAggregate(aggregate) + @"_" + fieldDefinition._getFieldName();
                        queryDefinitions.Add(new AggregateFieldDefinition(fieldDefinition, aggregate, alias));
                    }
                }
                else if (encodingDefinition is IAggregateFieldLegendEncoding)
                {
                    var valuesNameEncodingDefinition = encodingDefinition as IAggregateFieldLegendEncoding;
                    var aggregate = valuesNameEncodingDefinition._getAggregateFieldLegendEncodingDefinition()._aggregate;
                    var fieldDefinition = valuesNameEncodingDefinition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition();
                    var alias = OptionEnumConverters._toStringFromAggregate(aggregate) + @"_" + fieldDefinition._getFieldName();
                    queryDefinitions.Add(new AggregateFieldDefinition(fieldDefinition, aggregate, alias));
                }
            }
            return queryDefinitions;
        }

        /// <summary>
        /// Converts aliased field definitions into aggregate items in input order; two definitions
        /// with the same aggregate and field produce two items with the same alias.
        /// </summary>
        protected List<AggregateItem> ToAggregates(List<IAliasedFieldDefinition> extendFieldDefinitions)
        {
            var queryDefinitions = new List<AggregateItem>();

            foreach (var fieldDefinition in extendFieldDefinitions)
            {
                var aggregate = fieldDefinition._aggregate;
                var dataFieldDefinition = fieldDefinition._getFieldDefinition();
                var alias = OptionEnumConverters._toStringFromAggregate(aggregate) + @"_" + dataFieldDefinition._getFieldName();
                queryDefinitions.Add(new AggregateFieldDefinition(dataFieldDefinition, aggregate, alias));

            }
            return queryDefinitions;
        }

        /// <summary>
        /// create extend queries for extend.
        /// </summary>
        /// <returns></returns>
        protected List<AggregateItem> GetExtendAggregates()
        {
            return ToAggregates(_definition._getEncodingsDefinition()._extendEncodingDefinitions);
        }

        /// <summary>
        /// create extend queries for textExtend.
        /// </summary>
        /// <returns></returns>
        protected List<AggregateItem> GetTextAggregates()
        {
            return ToAggregates(_definition._getEncodingsDefinition()._textEncodingDefinitions);
        }

        /// <summary>
        /// create extend queries for tooltipExtend.
        /// </summary>
        /// <returns></returns>
        protected List<AggregateItem> GetTooltipAggregates()
        {
            return ToAggregates(_definition._getEncodingsDefinition()._tooltipEncodingDefinitions);
        }

        /// <summary>
        /// Reads the same text encoding definitions as GetTextAggregates, so both return equivalent
        /// lists.
        /// </summary>
        protected List<AggregateItem> GetLabelAggregates()
        {
            return ToAggregates(_definition._getEncodingsDefinition()._textEncodingDefinitions);
        }

        protected List<FilterItem> GetFilterDefinitions()
        {
            var queryDefinitions = new List<FilterItem>();

            var definition = _definition;
            var encodingsDefinition = definition._getEncodingsDefinition();
            var filterEncodingDefinition = encodingsDefinition._getFilterEncodingDefinition();

            // With no filter encoding the result is an empty list; otherwise it holds a single
            // filter item.
            if (filterEncodingDefinition == null)
            {
                return queryDefinitions;
            }

            var definitions = new List<IDataFieldDefinition>();


            queryDefinitions.Add(new DataFilterDefinition(filterEncodingDefinition, definitions));

            return queryDefinitions;
        }

        /// <summary>
        /// Maps each extend encoding to its value in the query row. The value is found by its
        /// "aggregate_fieldName" column and stored under the encoding's alias, or under the bare
        /// field name when there is no alias. For example, a "Sum_Sales" column with alias "Total"
        /// is stored as "Total"; without an alias it is stored as "Sales". Encodings whose column
        /// is missing from the row are skipped.
        /// </summary>
        protected Dictionary<string, ChartValue> BuildExtendMap(BucketDictionary<string, ChartValue> columns)
        {
            var extends = new Dictionary<string, ChartValue>();

            var definition = _definition;

            var selectedExtendEncodings = definition._getEncodingsDefinition()._extendEncodingDefinitions;

            foreach (var def in selectedExtendEncodings)
            {
                var name = OptionEnumConverters._toStringFromAggregate(def._aggregate) + @"_" + def._getFieldDefinition()._getFieldName();

                if (columns._has(name))
                {
                    ChartValue gcObject = columns._get(name);

                    string strKey = null;

                    if (def._getAlias() != null)
                    {
                        strKey = def._getAlias();
                    }
                    else
                    {
                        strKey = def._getFieldDefinition()._getFieldName();
                    }

                    DictionaryExtensions.set(extends, strKey, gcObject);
                }
            }
            return extends;
        }

        #endregion

        public IPlotDefinition _getDefinition()
        {
            return _definition;
        }

        /// <summary>
        /// Answers only IGcCoreComponent.Key, with this object; every other key gets null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string key)
        {
            if (key == IGcCoreComponent.Key)
            {
                return this;
            }

            return null;
        }
    }
}
