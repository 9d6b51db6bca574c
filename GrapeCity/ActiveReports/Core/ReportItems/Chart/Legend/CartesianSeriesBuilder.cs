/*
 * Turns a chart definition into cartesian groups, series and points, where each point has a value
 * but no category position. `_initialize` drives the work in a fixed order. `BuildSeries` makes
 * one group per value encoding. `AddDetailPoints` attaches series to each group, one per distinct
 * cluster or stack detail value, or a single series without a detail. `BuildAggregatedPoints` then
 * queries the data source and routes every point to the series whose detail key matches. The
 * nested collector carries the state that the tree traversal callback needs, because that callback
 * receives only a node and a level.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// <see cref="CartesianPlotBase2{D}"/> for <see cref="SeriesDefinition"/>.
    /// </summary>
    internal class CartesianSeriesBuilder : CartesianPlotBase2<SeriesDefinition>
    {
        /// <inheritdoc />
        public CartesianSeriesBuilder(SeriesDefinition definition, IDataSource2 context) : base(definition, context)
        {
        }

        /// <summary>
        /// Builds the series definitions.
        /// </summary>
        protected List<CartesianGroupData> BuildSeries()
        {
            // Each entry here becomes one group, so a definition with two value encodings yields
            // two groups in the returned list.
            var valueEncodingDefinitions = _definition._getGenericEncodingsDefinition()._getValueEncodingDefinitions();
            // One value axis is created up front and passed to every group, so all groups share
            // it, while each group gets its own category axis in the loop.
            var valueAxis = CreateValueAxis(null, dataSource);

            var definitions = new List<CartesianGroupData>();
            for (var i = 0; i < valueEncodingDefinitions.Length; i++)
            {
                var valueEncodingDefinition = valueEncodingDefinitions[i];
                var categoryAxis = CreateCategoryAxis(valueEncodingDefinition, dataSource);

                // Every group receives data slices built with no filters or keys, so its slices
                // are the unrestricted ones from the data source.
                definitions.Add(CreateGroup(valueAxis, categoryAxis, null, valueEncodingDefinition, dataSource._buildDataSlices(null, null)));
            }

            return definitions;
        }

        /// <inheritdoc />
        public override void _initialize()
        {
            // The order matters: groups must exist before series can be attached to them, and
            // `BuildAggregatedPoints` finds a point's series by looking up detail keys in the
            // series lists that `AddDetailPoints` has just filled.
            var seriesDefinitions = BuildSeries();
            AddDetailPoints(seriesDefinitions);
            Groups = seriesDefinitions;
            // Points are built after `Groups` is assigned, and each point is also pushed into its
            // group's and its series' point lists.
            Points = BuildAggregatedPoints(seriesDefinitions);

            // `SeriesList` is rebuilt from scratch on each call, so calling `_initialize` again
            // replaces it rather than adding to it.
            SeriesList = new List<SeriesData>();
            foreach (var seriesDefinition in seriesDefinitions)
            {
                // Filtering runs per group only after all points have been added, and only the
                // filtered series of each group are collected into the flat list.
                FilterSeriesPoints(seriesDefinition._getCartesianSeriesListData());
                SeriesList.AddRange(seriesDefinition._getCartesianFilteredSeriesListData());
            }
        }

        /// <summary>
        /// Adds one series per cluster or stack detail to each series definition, or a series without detail if there is no such detail.
        /// </summary>
        /// <param name="seriesDefinitions">The series definitions</param>
        protected void AddDetailPoints(List<CartesianGroupData> seriesDefinitions)
        {
            // The collector is filled in before the traversal starts, because `AddGroupPoints`
            // reads `Owner`, `Series` and `Cluster` when it is invoked for each visited node.
            var collector = new SeriesGroupCollector();
            collector.Owner = this;
            collector.Series = seriesDefinitions;
            collector.Cluster = _definition._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();

            // A non-null cluster or stack detail switches to one series per distinct detail value.
            // Otherwise each group gets a single series that carries no detail.
            if (collector.Cluster != null)
            {
                // group the data by the cluster/stack details.
                var query = dataSource._getDataSourceDefinition()._buildQuery(dataSource);
                var groupDefinitions = new List<DataGroupDefinition>();
                groupDefinitions.Add(new GroupingOption(new GroupingDefinition(collector.Cluster._dataFieldDefinition, collector.Cluster._sortDefinition, null, null), null));
                var filterDefinitions = new List<FilterItem>();
                filterDefinitions.AddRange(GetFilterDefinitions());

                // The depth-first traversal starts at level 0 and calls the collector once for
                // each visited node. For each node it adds one series per group, keyed by the
                // node's key.
                TreeTraversal._traverseDFS<IDataSourceSlices>(query.filter(filterDefinitions).groupBy(groupDefinitions).query().groups, new TreeNodeAction<IDataSourceSlices>(collector.AddGroupPoints), 0);
                // Returning here means that no detail-less series is ever added when a cluster
                // detail exists.
                return;
            }

            foreach (var sdf in seriesDefinitions)
            {
                // A null detail value marks this series as detail-less. Such series are later
                // skipped when series are indexed by detail key.
                var nullSeriesData = CreateSeries(sdf, null, sdf._dataSlices);
                // A default result from `CreateSeries` is dropped, so a group can end up with no
                // series at all.
                if (nullSeriesData != default)
                {
                    sdf._getCartesianSeriesListData().Add(nullSeriesData);
                }
            }
        }

        /// <summary>
        /// Queries the values of every series definition and creates their points.
        /// </summary>
        /// <param name="seriesDefinitions">The series definitions.</param>
        protected List<CartesianPointData> BuildAggregatedPoints(List<CartesianGroupData> seriesDefinitions)
        {
            // The same cluster or stack detail encoding that drove `AddDetailPoints` decides here
            // whether the query is grouped and whether points are routed by detail key.
            var colorDetailEncodingDefinition = _definition._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();
            // This flat list collects the points of every group, in group order, and becomes the
            // builder's `Points`.
            var seriesPointsData = new List<CartesianPointData>(); // the points of all the series
            foreach (var seriesDefinition in seriesDefinitions)
            {
                var valueAxisContext = seriesDefinition.GetYAxis();
                var seriesDictionary = new BucketDictionary<ChartValue, SeriesData>();
                // Detail-less series are left out, so the dictionary has entries only when
                // `AddDetailPoints` took the cluster path.
                foreach (var series in seriesDefinition._getCartesianSeriesListData().Where(s => s._detailValue() != null))
                {
                    seriesDictionary._set(series._detailValue()._key(), series);
                }

                var dimensionValuesDictionary = new BucketDictionary<ChartValue, IDimensionValue>();
                // Only when the value axis reports the zero value of `ScaleType` are its dimension
                // values indexed by raw value, so that points reuse them. For any other scale type
                // the dictionary stays empty and every point gets a new `DataValue2`.
                if (valueAxisContext._getDefinition()._getDefaultScaleType() == default(ScaleType))
                {
                    foreach (var dimensionValue in valueAxisContext._dimensionValues())
                    {
                        dimensionValuesDictionary._set(dimensionValue.rawValue, dimensionValue);
                    }
                }

                // One shared value with category 0 is given to every point of this group, so the
                // points carry no category position of their own.
                var categoricalAxisContextWithoutData = new DataValue2((ChartValue)0d, null, null); // dummy

                var yValueDefinition = seriesDefinition._yValueDefinition();
                var filterDefinitions = new List<FilterItem>();
                var fieldDefinitions = new List<DataFieldOptionBase>();
                var aggregateDefinitions = new List<AggregateItem>();
                var groupDefinitions = new List<DataGroupDefinition>();
                // A new query and new definition lists are built for each group, so filters and
                // aggregates from one value encoding never leak into the next group's query.
                var query = dataSource._getDataSourceDefinition()._buildQuery(dataSource);
                // Encoding, text, tooltip and extend aggregates are requested on every query, so
                // each row's `ValuesByName` carries the values that `BuildExtendMap` and the
                // points read.
                aggregateDefinitions.AddRange(GetEncodingAggregates());
                aggregateDefinitions.AddRange(GetTextAggregates());
                aggregateDefinitions.AddRange(GetTooltipAggregates());
                aggregateDefinitions.AddRange(GetExtendAggregates());
                filterDefinitions.AddRange(GetFilterDefinitions());

                // Only value and range encodings produce points. A y-value definition of any other
                // type runs no query and adds nothing for this group.
                switch (yValueDefinition)
                {
                    case IValueFieldEncoding fieldEncodingDefinition:
                    {
                        string yAggregateKey = null;
                        // An aggregated y value is computed per detail group, with grouping only
                        // when a detail exists. A non-aggregated y value selects the raw field
                        // instead.
                        if (fieldEncodingDefinition._aggregate.HasValue)
                        {
                            if (colorDetailEncodingDefinition != null)
                            {
                                groupDefinitions.Add(new GroupingOption(new GroupingDefinition(colorDetailEncodingDefinition._dataFieldDefinition, colorDetailEncodingDefinition._sortDefinition, null, null), null));
                            }

                            var aggregate = fieldEncodingDefinition._aggregate.Value;
                            // The same key string is used to define the aggregate and, in the
                            // loops below, to read its result back from `ValuesByName`, so the two
                            // must stay identical.
                            yAggregateKey = $"{OptionEnumConverters._toStringFromAggregate(aggregate)}({fieldEncodingDefinition._fieldDefinition._getFieldName()}";
                            aggregateDefinitions.Add(new AggregateFieldDefinition(fieldEncodingDefinition._fieldDefinition, aggregate, yAggregateKey));
                        }
                        else
                        {
                            // Without an aggregate the raw field is selected and later read back
                            // by its plain field name, not by the default-aggregate key added on
                            // the next lines.
                            fieldDefinitions.Add(new DataFieldOption(fieldEncodingDefinition._fieldDefinition));

                            var defaultAggregateKey = $"{OptionEnumConverters._toStringFromAggregate(default(Aggregate))}({fieldEncodingDefinition._fieldDefinition._getFieldName()}";
                            aggregateDefinitions.Add(new AggregateFieldDefinition(fieldEncodingDefinition._fieldDefinition, default(Aggregate), defaultAggregateKey));

                            if (colorDetailEncodingDefinition != null)
                            {
                                // In the non-aggregated case the detail field is selected as a
                                // column rather than grouped on, so each row can still be routed
                                // to its series by its own detail value.
                                fieldDefinitions.Add(new DataFieldOption(colorDetailEncodingDefinition._dataFieldDefinition));
                            }
                        }

                        // Excluding nulls adds a named value filter bound to the y field, so rows
                        // whose y value is null are removed before aggregation.
                        if (fieldEncodingDefinition._excludeNulls)
                        {
                            filterDefinitions.Add(new DataFilterDefinition(NamedFilter._valueFilter, new List<IDataFieldDefinition>
                            {
                                fieldEncodingDefinition._fieldDefinition,
                            }));
                        }

                        if (fieldEncodingDefinition._filterDefinition != default)
                        {
                            // The encoding's own filter is appended with an empty field list, and
                            // it applies together with the chart-level filters added earlier.
                            filterDefinitions.Add(new DataFilterDefinition(fieldEncodingDefinition._filterDefinition, new List<IDataFieldDefinition>()));
                        }

                        // Filtering runs first, then grouping, selection and aggregation, so
                        // excluded rows never reach the aggregates.
                        var temporaryDataset = query
                            .filter(filterDefinitions).groupBy(groupDefinitions).select(fieldDefinitions)
                            .aggregate(aggregateDefinitions).query();
                        switch (fieldEncodingDefinition._aggregate)
                        {
                            // An aggregate with a detail yields one point per detail group. An
                            // aggregate without a detail, or no aggregate at all, yields one point
                            // per result item.
                            case { } a when colorDetailEncodingDefinition != null:
                                // aggregate and with clustered/stacked charts
                                foreach (var gv in temporaryDataset.groups)
                                {
                                    var yAggregateValue = gv.ValuesByName._get(yAggregateKey);
                                    // A raw value that matches an existing axis dimension value
                                    // reuses it. Otherwise the lookup gives nothing and a new
                                    // `DataValue2` wraps the raw value.
                                    var yAggregateDimensionValue = dimensionValuesDictionary._get(yAggregateValue);
                                    yAggregateDimensionValue = yAggregateDimensionValue ?? new DataValue2(yAggregateValue, null, null);

                                    IGroupingKeyDefinition colorDetailSeriesData = default;
                                    // The group's first series is the fallback target, and it is
                                    // replaced whenever a detail key is available.
                                    var seriesData = ArrayExtensions.Get(seriesDefinition._getCartesianSeriesListData(), 0);
                                    if (colorDetailEncodingDefinition != null)
                                    {
                                        colorDetailSeriesData = new DetailValue(colorDetailEncodingDefinition, gv.ValuesByName._get(colorDetailEncodingDefinition._dataFieldDefinition._getFieldName()));
                                        // The series is found by the detail key of this group's
                                        // value. If no series has that key, `seriesData` stays
                                        // null and the null-conditional call below skips the
                                        // series list.
                                        seriesData = seriesDictionary._get(colorDetailSeriesData._key());
                                    }

                                    var pointData = new PlainYPoint(seriesDefinition, gv._dataSlices, categoricalAxisContextWithoutData, yAggregateDimensionValue, colorDetailSeriesData, BuildExtendMap(gv.ValuesByName), gv.ValuesByName);

                                    // Each point goes into three lists: its series (when one was
                                    // found), the overall result, and the group's own points.
                                    seriesData?._getCartesianPointsData().Add(pointData);
                                    seriesPointsData.Add(pointData);
                                    seriesDefinition._getCartesianPointsData().Add(pointData);
                                }

                                break;
                            case { } a:
                                //aggregate and without clustered stacked charts
                                foreach (var item in temporaryDataset.items.Where(item => item._dataSlices._getLength() > 0L))
                                {
                                    var yAggregateValue = item.ValuesByName._get(yAggregateKey);
                                    var yAggregateDimensionValue = dimensionValuesDictionary._get(yAggregateValue);

                                    yAggregateDimensionValue = yAggregateDimensionValue ?? new DataValue2(yAggregateValue, null, null);

                                    IGroupingKeyDefinition colorDetailSeriesData = default;
                                    var seriesData = ArrayExtensions.Get(seriesDefinition._getCartesianSeriesListData(), 0);
                                    if (colorDetailEncodingDefinition != null)
                                    {
                                        colorDetailSeriesData = new DetailValue(colorDetailEncodingDefinition, item.ValuesByName._get(colorDetailEncodingDefinition._dataFieldDefinition._getFieldName()));
                                        seriesData = seriesDictionary._get(colorDetailSeriesData._key());
                                    }

                                    var pointData = new PlainYPoint(seriesDefinition, item._dataSlices, categoricalAxisContextWithoutData, yAggregateDimensionValue, colorDetailSeriesData, BuildExtendMap(item.ValuesByName), item.ValuesByName);
                                    seriesData?._getCartesianPointsData().Add(pointData);
                                    seriesPointsData.Add(pointData);
                                    seriesDefinition._getCartesianPointsData().Add(pointData);
                                }

                                break;
                            default:
                                foreach (var item in temporaryDataset.items.Where(item => item._dataSlices._getLength() > 0L))
                                {
                                    // With no aggregate the y value is read by the plain field
                                    // name, which matches the column selected earlier.
                                    var yValueValue = item.ValuesByName._get(fieldEncodingDefinition._fieldDefinition._getFieldName());
                                    var yValueDimensionValue = dimensionValuesDictionary._get(yValueValue);

                                    yValueDimensionValue = yValueDimensionValue ?? new DataValue2(yValueValue, null, null);

                                    IGroupingKeyDefinition colorDetailSeriesData = default;
                                    var seriesData = ArrayExtensions.Get(seriesDefinition._getCartesianSeriesListData(), 0);
                                    if (colorDetailEncodingDefinition != null)
                                    {
                                        colorDetailSeriesData = new DetailValue(colorDetailEncodingDefinition, item.ValuesByName._get(colorDetailEncodingDefinition._dataFieldDefinition._getFieldName()));
                                        // Here the detail value comes from the selected detail
                                        // column of the row, since this query was not grouped.
                                        seriesData = seriesDictionary._get(colorDetailSeriesData._key());
                                    }

                                    var pointData = new PlainYPoint(seriesDefinition, item._dataSlices, categoricalAxisContextWithoutData, yValueDimensionValue, colorDetailSeriesData, BuildExtendMap(item.ValuesByName), item.ValuesByName);
                                    seriesData?._getCartesianPointsData().Add(pointData);
                                    seriesPointsData.Add(pointData);
                                    seriesDefinition._getCartesianPointsData().Add(pointData);
                                }

                                break;
                        }

                        break;
                    }

                    case IRangeFieldEncoding fieldRangeEncodingDefinition:
                    {
                        // Range encodings always group by the detail when one exists, whether or
                        // not an aggregate is set.
                        if (colorDetailEncodingDefinition != null)
                        {
                            groupDefinitions.Add(new GroupingOption(new GroupingDefinition(colorDetailEncodingDefinition._dataFieldDefinition, colorDetailEncodingDefinition._sortDefinition, null, null), null));
                        }

                        // With no aggregate the lower bound uses `Closest` and the upper bound
                        // uses `Furthest`. With an aggregate such as `Sum`, both bounds use `Sum`.
                        var aggregate = fieldRangeEncodingDefinition._aggregate ?? Aggregate.Closest;
                        var yLowerAggregateKey = $"{OptionEnumConverters._toStringFromAggregate(aggregate)}({fieldRangeEncodingDefinition._lowerFieldDefinition._getFieldName()}";
                        aggregateDefinitions.Add(new AggregateFieldDefinition(fieldRangeEncodingDefinition._lowerFieldDefinition, aggregate, yLowerAggregateKey));

                        var upperAggregate = fieldRangeEncodingDefinition._aggregate ?? Aggregate.Furthest;
                        var yUpperAggregateKey = $"{OptionEnumConverters._toStringFromAggregate(upperAggregate)}({fieldRangeEncodingDefinition._upperFieldDefinition._getFieldName()}";
                        // The two aggregates get separate keys, one from the lower field and one
                        // from the upper field, so both results can be read back from the same
                        // row.
                        aggregateDefinitions.Add(new AggregateFieldDefinition(fieldRangeEncodingDefinition._upperFieldDefinition, upperAggregate, yUpperAggregateKey));

                        if (fieldRangeEncodingDefinition._excludeNulls)
                        {
                            // One value filter is bound to both the lower and the upper field, so
                            // null handling covers both bounds of the range.
                            filterDefinitions.Add(new DataFilterDefinition(NamedFilter._valueFilter, new List<IDataFieldDefinition>
                            {
                                fieldRangeEncodingDefinition._lowerFieldDefinition,
                                fieldRangeEncodingDefinition._upperFieldDefinition,
                            }));
                        }

                        if (fieldRangeEncodingDefinition._filterDefinition != default)
                        {
                            filterDefinitions.Add(new DataFilterDefinition(fieldRangeEncodingDefinition._filterDefinition, new List<IDataFieldDefinition>()));
                        }

                        // For ranges `fieldDefinitions` stays empty, so only aggregated columns
                        // come back.
                        var temporaryDataset = query
                            .filter(filterDefinitions).groupBy(groupDefinitions).select(fieldDefinitions)
                            .aggregate(aggregateDefinitions).query();
                        // A detail means the query was grouped, so points come from `groups`.
                        // Without a detail they come from `items` that have non-empty slices.
                        if (colorDetailEncodingDefinition != null)
                        {
                            //with clustered/stacked charts
                            foreach (var gv in temporaryDataset.groups)
                            {
                                var yLowerAggregateValue = gv.ValuesByName._get(yLowerAggregateKey);
                                
                                var yLowerAggregateDimensionValue = dimensionValuesDictionary._get(yLowerAggregateValue);
                                yLowerAggregateDimensionValue = yLowerAggregateDimensionValue ?? new DataValue2(yLowerAggregateValue, null, null);
                                
                                var yUpperAggregateValue = gv.ValuesByName._get(yUpperAggregateKey);
                                var yUpperAggregateDimensionValue = dimensionValuesDictionary._get(yUpperAggregateValue);
                                yUpperAggregateDimensionValue = yUpperAggregateDimensionValue ?? new DataValue2(yUpperAggregateValue, null, null);

                                IGroupingKeyDefinition colorDetailSeriesData = default;
                                var seriesData = ArrayExtensions.Get(seriesDefinition._getCartesianSeriesListData(), 0);
                                if (colorDetailEncodingDefinition != null)
                                {
                                    colorDetailSeriesData = new DetailValue(colorDetailEncodingDefinition, gv.ValuesByName._get(colorDetailEncodingDefinition._dataFieldDefinition._getFieldName()));
                                    seriesData = seriesDictionary._get(colorDetailSeriesData._key());
                                }

                                // A range point carries both bounds, and each bound is resolved
                                // against the axis dimension values on its own.
                                var pointData = new PlainRangePoint(seriesDefinition, gv._dataSlices, categoricalAxisContextWithoutData, yLowerAggregateDimensionValue, yUpperAggregateDimensionValue, colorDetailSeriesData, BuildExtendMap(gv.ValuesByName), gv.ValuesByName);
                                seriesData?._getCartesianPointsData().Add(pointData);
                                seriesPointsData.Add(pointData);
                                seriesDefinition._getCartesianPointsData().Add(pointData);
                            }
                        }
                        else
                        {
                            //without clustered/stacked charts
                            foreach (var item in temporaryDataset.items.Where(item => item._dataSlices._getLength() > 0L))
                            {
                                var yLowerAggregateValue = item.ValuesByName._get(yLowerAggregateKey);
                                
                                var yLowerAggregateDimensionValue = dimensionValuesDictionary._get(yLowerAggregateValue);
                                yLowerAggregateDimensionValue = yLowerAggregateDimensionValue ?? new DataValue2(yLowerAggregateValue, null, null);
                                
                                var yUpperAggregateValue = item.ValuesByName._get(yUpperAggregateKey);
                                var yUpperAggregateDimensionValue = dimensionValuesDictionary._get(yUpperAggregateValue);
                                yUpperAggregateDimensionValue = yUpperAggregateDimensionValue ?? new DataValue2(yUpperAggregateValue, null, null);

                                IGroupingKeyDefinition colorDetailSeriesData = default;
                                var seriesData = ArrayExtensions.Get(seriesDefinition._getCartesianSeriesListData(), 0);
                                if (colorDetailEncodingDefinition != null)
                                {
                                    colorDetailSeriesData = new DetailValue(colorDetailEncodingDefinition, item.ValuesByName._get(colorDetailEncodingDefinition._dataFieldDefinition._getFieldName()));
                                    seriesData = seriesDictionary._get(colorDetailSeriesData._key());
                                }

                                var pointData = new PlainRangePoint(seriesDefinition, item._dataSlices, categoricalAxisContextWithoutData, yLowerAggregateDimensionValue, yUpperAggregateDimensionValue, colorDetailSeriesData, BuildExtendMap(item.ValuesByName), item.ValuesByName);
                                seriesData?._getCartesianPointsData().Add(pointData);
                                seriesPointsData.Add(pointData);
                                seriesDefinition._getCartesianPointsData().Add(pointData);
                            }
                        }

                        break;
                    }
                }
            }

            return seriesPointsData;
        }

        /// <summary>
        /// Holds what the traversal callback needs, because the delegate passes only the node and
        /// its level.
        /// </summary>
        private sealed class SeriesGroupCollector
        {
            /// <summary>
            /// These are the groups that each visited node adds a series to.
            /// </summary>
            public List<CartesianGroupData> Series;
            /// <summary>
            /// `Owner` lets the callback use the builder's `CreateSeries`.
            /// </summary>
            public CartesianSeriesBuilder Owner;
            /// <summary>
            /// `Cluster` is the detail encoding whose node keys become the series detail values.
            /// </summary>
            public IGroupedFieldDefinition Cluster;

            /// <summary>
            /// `level` is ignored, so every node the traversal visits is handled the same way.
            /// </summary>
            internal void AddGroupPoints(IDataSourceSlices node, int level)
            {
                foreach (var series in Series)
                {
                    // Unlike the detail-less path, the result is added without checking for a
                    // default value.
                    var seriesData = this.Owner.CreateSeries(series, new DetailValue(this.Cluster, node.Key), node._dataSlices);
                    series._getCartesianSeriesListData().Add(seriesData);
                }
            }
        }
    }
}
