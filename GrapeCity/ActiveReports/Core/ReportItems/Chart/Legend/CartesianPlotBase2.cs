/*
 * Builds the data model for a Cartesian chart plot and answers total-value queries over it. Groups
 * hold series, and series hold points; CollectPoints flattens that tree, and each total method
 * scans the flattened list on first request, then caches the sum. Axis construction picks the
 * first matching axis option and builds the dimension. For category scales it then queries the
 * data source, grouped by the encoding's fields, and adds each returned group as a dimension
 * value. FilterSeriesPoints flags empty series, and series that exclude nulls and report only
 * nulls, so later stages can skip them.
 */
using System;
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
using GrapeCity.ActiveReports.Core.Data.DataEngine;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    abstract class CartesianPlotBase2<TDefinition> : EncodedChartBase<TDefinition>, CartesianPlotDataModel, IPlotData, IInterfaceQueryable where TDefinition : SeriesDefinition {
        protected List<CartesianGroupData> Groups;
        protected List<SeriesData> SeriesList;
        protected List<CartesianPointData> Points;

        /// <summary>
        /// Keyed by the group's position in Groups, an int widened to double. A null value means
        /// the total has not been computed. Entries are never cleared, so later changes to the
        /// groups are not reflected.
        /// </summary>
        readonly Dictionary<double, double?> totalsByGroup = new Dictionary<double, double?>();
        /// <summary>
        /// Keyed first by group index, then by series index. The series index is -1 when the point
        /// has no detail value or no series matches it.
        /// </summary>
        readonly Dictionary<double, Dictionary<double, double?>> totalsByDetail = new Dictionary<double, Dictionary<double, double?>>();
        /// <summary>
        /// Keyed first by group index, then by the position of the point's x value among the
        /// group's x-axis dimension values.
        /// </summary>
        readonly Dictionary<double, Dictionary<double, double?>> totalsByCategory = new Dictionary<double, Dictionary<double, double?>>();

        public CartesianPlotBase2(TDefinition definition, IDataSource2 dataSource) : base(definition, dataSource) {
            Groups = new List<CartesianGroupData>();
            SeriesList = new List<SeriesData>();
            Points = new List<CartesianPointData>();
        }

        public SeriesDefinition _getCartesianPlotDefinition() {
            return (SeriesDefinition)_definition;
        }

        /// <summary>
        /// Builds a new list on every call by walking groups, then series, then points, and drops
        /// null points. Each uncached total therefore costs a full pass over the model.
        /// </summary>
        protected List<CartesianPointData> CollectPoints() {
            List<CartesianPointData> points = new List<CartesianPointData>();
            foreach (CartesianGroupData group in _getCartesianGroupsData()) {
                foreach (SeriesData series in group._getCartesianSeriesListData()) {
                    foreach (CartesianPointData point in series._getCartesianPointsData()) {
                        if (point != null) {
                            points.Add(point);
                        }
                    }
                }
            }
            return points;
        }

        public List<CartesianGroupData> _getCartesianGroupsData() {
            return Groups;
        }

        public List<SeriesData> _getCartesianSeriesListData() {
            return SeriesList;
        }

        protected CartesianGroupData CreateGroup(IDimension xDimension, IDimension yDimension, EncodingDefinition encoding, IFilterableEncoding filterEncoding, IDataSlice slice) {
            return new CartesianChartData(this, xDimension, yDimension, encoding, filterEncoding, slice);
        }

        protected SeriesData CreateSeries(CartesianGroupData group, IGroupingKeyDefinition detailValue, IDataSlice slice) {
            return new CartesianSeriesPoint(group, detailValue, slice);
        }

        /// <summary>
        /// Sums the absolute values of every point in the same group and caches the result. For
        /// example, point values 3, -2 and 5 give 10. A group missing from Groups gets index -1, so
        /// all such groups share one cached total.
        /// </summary>
        public double _totalValue(CartesianPointData point) {
            int groupIndex = _getCartesianGroupsData().IndexOf(point._getCartesianGroupData());
            if (!DictionaryExtensions.get(totalsByGroup, groupIndex).HasValue) {
                totalsByGroup[groupIndex] = 0.0;
                foreach (CartesianPointData other in CollectPoints()) {
                    if (other._getCartesianGroupData() == point._getCartesianGroupData()) {
                        totalsByGroup[groupIndex] += Math.Abs(other._value());
                    }
                }
            }
            return totalsByGroup[groupIndex].Value;
        }

        public double _totalValueByDetailsValue(CartesianPointData point) {
            int groupIndex = _getCartesianGroupsData().IndexOf(point._getCartesianGroupData());
            // Creates this group's inner cache on first use, so the lookup below always finds a
            // dictionary.
            if (DictionaryExtensions.get(totalsByDetail, groupIndex) == null) {
                totalsByDetail[groupIndex] = new Dictionary<double, double?>();
            }
            Dictionary<double, double?> totals = totalsByDetail[groupIndex];
            IGroupingKeyDefinition detailValue = point._detailValue();
            double seriesIndex = -1.0;
            // Uses the first series whose detail value the detail-value comparer treats as equal.
            // Series without a detail value are skipped.
            if (detailValue != null) {
                for (var index = 0; index < _getCartesianSeriesListData().Count; index++) {
                    var series = _getCartesianSeriesListData()[index];
                    if (series._detailValue() != null) {
                        if (DetailValueComparer._detailValueEqualityComparer._equalsWith(detailValue, series._detailValue())) {
                            seriesIndex = index;
                            break;
                        }
                    }
                }
            }
            // The sum covers matching points from every group, not only this one, while the cache
            // is still kept per group.
            if (!DictionaryExtensions.get(totals, seriesIndex).HasValue) {
                totals[seriesIndex] = 0.0;
                foreach (CartesianPointData other in CollectPoints()) {
                    // Because && binds tighter than ||, a point matches when both detail values
                    // are non-null and equal, or when both are null.
                    if (other._detailValue() != null && detailValue != null && DetailValueComparer._detailValueEqualityComparer._equalsWith(other._detailValue(), detailValue) || other._detailValue() == null && detailValue == null) {
                        totals[seriesIndex] += Math.Abs(other._value());
                    }
                }
            }
            return totals[seriesIndex].Value;
        }

        public double _totalValueByCategoryValue(CartesianPointData point) {
            int groupIndex = _getCartesianGroupsData().IndexOf(point._getCartesianGroupData());
            if (DictionaryExtensions.get(totalsByCategory, groupIndex) == null) {
                totalsByCategory[groupIndex] = new Dictionary<double, double?>();
            }
            Dictionary<double, double?> totals = totalsByCategory[groupIndex];
            IDimensionValue xValue = point._xValue();
            // IndexOf uses the list's equality, so an x value missing from the axis gives -1 and
            // shares that cache slot.
            double categoryIndex = point._getCartesianGroupData().GetXAxis()._dimensionValues().IndexOf(xValue);
            double? total = DictionaryExtensions.get(totals, categoryIndex);
            if (!total.HasValue) {
                totals[categoryIndex] = 0.0;
                foreach (CartesianPointData other in CollectPoints()) {
                    // Matches on the same group and the same x value by ==. For example, two
                    // series with 4 and -6 at one category give a total of 10.
                    if (point._getCartesianGroupData() == other._getCartesianGroupData() && other._xValue() == xValue) {
                        totals[categoryIndex] += Math.Abs(other._value());
                    }
                }
            }
            return totals[categoryIndex].Value;
        }

        /// <summary>
        /// Takes the first axis option of type X, or null if none exists. The same option is used
        /// both to build the axis and to populate its values.
        /// </summary>
        protected virtual IDimension CreateValueAxis(EncodingDefinition encoding, IDataSource2 dataSource) {
            AxisBuilder builder = new AxisBuilder();
            var options = _definition._axisOptions.FindAll(option => option.type == GrapeCity.DataVisualization.Options.AxisType.X);
            var axis = builder.build(encoding, options.Count > 0 ? options[0] : null, _getCartesianPlotDefinition());
            PopulateAxisValues(encoding, axis, dataSource, options.Count > 0 ? options[0] : null);
            return axis;
        }

        /// <summary>
        /// Same as the value-axis path, but it selects the first axis option of type Y.
        /// </summary>
        protected virtual IDimension CreateCategoryAxis(EncodingDefinition encoding, IDataSource2 dataSource) {
            AxisBuilder builder = new AxisBuilder();
            var options = _definition._axisOptions.FindAll(option => option.type == GrapeCity.DataVisualization.Options.AxisType.Y);
            var axis = builder.build(encoding, options.Count > 0 ? options[0] : null, _getCartesianPlotDefinition());
            PopulateAxisValues(encoding, axis, dataSource, options.Count > 0 ? options[0] : null);
            return axis;
        }

        /// <summary>
        /// Returns without adding values when there is no data source. The scale type comes from
        /// the axis option when one is set, otherwise from the encoding's default. Only category
        /// scales receive values here.
        /// </summary>
        protected void PopulateAxisValues(EncodingDefinition encoding, IDimension dimension, IDataSource2 dataSource, IAxis2 axisOption) {
            if (dataSource == null) {
                return;
            }
            GrapeCity.DataVisualization.Options.ValueScaleType ad;
            if (axisOption != null && axisOption.scale != null && axisOption.scale.type != null) {
                ad = axisOption.scale.type.Value;
            }
            else {
                ad = AxisBuilder._getDefaultScaleType(encoding);
            }
            if (ad == GrapeCity.DataVisualization.Options.ValueScaleType.category) {
                List<DataGroupDefinition> groupings = new List<DataGroupDefinition>();
                List<AggregateItem> aggregates = new List<AggregateItem>();
                // Each field interface the encoding implements adds one grouping, in the order
                // value, data, x-data. An encoding implementing several of them yields nested
                // groupings.
                IValueFieldEncoding valueEncoding = encoding as IValueFieldEncoding;
                if (valueEncoding != null) {
                    // When the encoding excludes nulls, the named value filter is attached to the
                    // grouping.
                    NamedFilter valueFilter = (valueEncoding._excludeNulls ? NamedFilter._valueFilter : null);
                    groupings.Add(new GroupingOption(new GroupingDefinition(valueEncoding._fieldDefinition, valueEncoding._sortDefinition, valueFilter, null), null));
                }
                IDataFieldEncoding dataEncoding = encoding as IDataFieldEncoding;
                if (dataEncoding != null) {
                    NamedFilter dataFilter = (dataEncoding._excludeNulls ? NamedFilter._valueFilter : null);
                    groupings.Add(new GroupingOption(new GroupingDefinition(dataEncoding._getDataFieldDefinition(), dataEncoding._sortDefinition, dataFilter, null), null));
                }
                IXDataFieldEncoding xDataEncoding = encoding as IXDataFieldEncoding;
                if (xDataEncoding != null) {
                    NamedFilter xDataFilter = (xDataEncoding._excludeNulls ? NamedFilter._valueFilter : null);
                    groupings.Add(new GroupingOption(new GroupingDefinition(xDataEncoding._getXDataFieldDefinition(), xDataEncoding._sortDefinition, xDataFilter, null), null));
                }
                // Label aggregates and chart filters are applied to the same query, so grouped
                // values carry the aggregates used for labels.
                aggregates.AddRange(GetLabelAggregates());
                List<FilterItem> filters = new List<FilterItem>();
                filters.AddRange(GetFilterDefinitions());
                var seen = new BucketDictionary<ChartValue, IDimensionValue>();
                // The query is built from the data source's own definition, then filtered,
                // aggregated and grouped in that order.
                var to = dataSource._getDataSourceDefinition()._buildQuery(dataSource).filter(filters).aggregate(aggregates).groupBy(groupings).query();
                foreach (var group in to.groups) {
                    // The group key serves both as the raw value and as the single key of the
                    // dimension value.
                    var value = new DataValue2(group.Key, new List<ChartValue>() {
                            group.Key
                        }, group.ValuesByName);
                    // A value is added only when seen does not report its joined key.
                    if (!seen._has(JoinKeys(value.Keys, value.rawValue))) {
                        dimension._addValue(value);
                        // Passes the dimension's count after the add, for example 1 for the first
                        // value.
                        value._updatevalue(dimension._dimensionValues().Count);
                    }
                }
            }
        }

        /// <summary>
        /// Walks the category tree depth-first from depth 0 and keeps only leaves. Values appear in
        /// traversal order, carrying each leaf's keys and aggregate values.
        /// </summary>
        protected List<IDimensionValue> CollectDimensionValues(List<CategoryModel> categories) {
            var values = new List<IDimensionValue>();
            TreeTraversal._traverseDFS(categories, (node, depth) => {
                if (node._getChildren().Count == 0) {
                    IDimensionValue value = new DataValue2(node.Key, node._getKeys(), node._aggregateValues);
                    values.Add(value);
                }
            }, 0);
            return values;
        }

        /// <summary>
        /// Converts date keys through valueOf, so equal dates produce the same text regardless of
        /// their object form. Null and other keys pass through unchanged.
        /// </summary>
        protected ChartValue JoinKeys(List<ChartValue> keys, ChartValue rawValue) {
            List<ChartValue> parts = new List<ChartValue>();
            foreach (ChartValue key in keys) {
                if (key == null) {
                    parts.Add(key);
                }
                else if (key.Value is ScriptDate) {
                    parts.Add(ValueConverter2.FromObject(key.valueOf()));
                }
                else {
                    parts.Add(key);
                }
            }
            // Parts are concatenated with no separator, then the raw value's text is appended, or
            // nothing when it is null. For example, keys "A" and "B" with raw value 5 would give
            // "AB5".
            return (ChartValue)(ArrayExtensions.Join(parts, "") + (rawValue != null ? rawValue.toString() : ""));
        }

        protected void FilterSeriesPoints(List<SeriesData> seriesList) {
            foreach (SeriesData series in seriesList) {
                var detailValue = series._detailValue();
                // A series with no points is flagged without touching its points.
                if (series._getCartesianPointsData().Count == 0) {
                    series._filtered = true;
                }
                else if (detailValue != null && detailValue._definition()._excludeNulls && series._isNulls()) {
                    series._filtered = true;
                    foreach (CartesianPointData point in series._getCartesianPointsData()) {
                        point._filtered = true;
                    }
                }
            }
        }
    }
}
