/*
 * Turns a chart definition and its data source into the category tree, value groups, series and
 * points that a cartesian category plot reads. _initialize drives the work in a fixed order.
 * InitializeScale builds the category node tree and the category dimension. BuildGroups makes one
 * group per value encoding, or a linked pair per encoding when a mirror detail exists.
 * BuildGroupedSeries adds series to each group, and BuildPointsTree runs one aggregating query per
 * group and turns its leaf rows into points, which are then matched to series by group and detail
 * value; the category tree and dimension live in fields shared by all these steps.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Generic over the series definition type; dataSource, _definition, Groups, SeriesList and
    /// Points are not declared here and come from the base class.
    /// </summary>
    internal class CategoryBuilder<T0> : CartesianPlotBase2<T0>, CategoryPlotDataModel, CartesianPlotDataModel, IPlotData, IInterfaceQueryable where T0 : SeriesDefinition
    {
        /// <summary>
        /// Expression host from the caller; it supplies the field definitions read by
        /// _getHierarchicalDimensions and is handed to every group built here.
        /// </summary>
        protected readonly PlotContext plotContext;
        /// <summary>
        /// Category dimension; null until InitializeScale assigns it, then passed to every group as
        /// its category axis, so groups must not be built before that.
        /// </summary>
        protected IDimension scaleModel;
        /// <summary>
        /// Cache for _getHierarchicalDimensions; null means it has not been built yet.
        /// </summary>
        protected List<IDimension> hierarchicalDimensions;
        /// <summary>
        /// Roots of the category tree; starts empty and is replaced by InitializeScale, after which
        /// BuildPointsTree and _getHierarchicalDimensions walk it.
        /// </summary>
        protected List<CategoryModel> categoryNodes;
        /// <summary>
        /// Sets up empty state only; no query runs until _initialize is called.
        /// </summary>
        public CategoryBuilder(T0 chart, IDataSource2 context, PlotContext expressionHost) : base(chart, context)
        {
            plotContext = expressionHost;
            scaleModel = null;
            hierarchicalDimensions = null;
            categoryNodes = new List<CategoryModel>();
        }
        /// <summary>
        /// Returns the field itself, so it reflects whatever list InitializeScale last assigned.
        /// </summary>
        public List<CategoryModel> categoryModels
        {
            get
            {
                return categoryNodes;
            }
        }
        /// <summary>
        /// Builds one categorical dimension per data field definition except the first, then fills
        /// them from the category tree. The result is cached, so later calls return the same list
        /// even if categoryNodes has changed since.
        /// </summary>
        public List<IDimension> _getHierarchicalDimensions()
        {
            if (hierarchicalDimensions == null)
            {
                var definitions = plotContext._dataFieldDefinitions;
                hierarchicalDimensions = new List<IDimension>();
                for (var idx = 0; idx < definitions.Count; idx += 1)
                {
                    // Index 0 gets no dimension, so three definitions give two dimensions.
                    if (idx != 0)
                    {
                        var definition = ArrayExtensions.Get(definitions, idx);
                        // Each dimension wraps a categorical series definition over that single
                        // field and is named by the field name.
                        ArrayExtensions.Append(hierarchicalDimensions, new IDimension[]
                        {
                            new DimensionMember(new SeriesDefinition2(plotContext, new List<IDataFieldDefinition>
                            {
                                definition
                            }, ValueScaleType.Categorical, _getCartesianPlotDefinition()), definition._getFieldName())
                        });
                    }
                }
                // Must run after the field is assigned above, because add iterates
                // hierarchicalDimensions; it hands each non-leaf category node to the dimension
                // whose field definitions match the node's.
                TreeTraversal._traverseDFS<CategoryModel>(categoryNodes, add, 0);
            }
            return hierarchicalDimensions;
        }
        /// <summary>
        /// Null when the chart has no mirror detail encoding; callers use that null to choose
        /// between plain and mirrored groups.
        /// </summary>
        protected IGroupedFieldDefinition GetMirrorDetailDefinition()
        {
            return _definition._getGenericEncodingsDefinition()._getMirrorDetailEncodingDefinition();
        }
        /// <summary>
        /// Chooses the mirrored layout when a mirror detail encoding exists, else the plain one;
        /// both receive scaleModel, so InitializeScale must have run first.
        /// </summary>
        private List<CartesianGroupData> BuildGroups(IDataSource2 dataContext, SeriesDefinition definition)
        {
            var yValueEncodingDefinitions = definition._getGenericEncodingsDefinition()._getValueEncodingDefinitions();
            var mirrorDetailDefinition = GetMirrorDetailDefinition();
            if (mirrorDetailDefinition != null)
            {
                return BuildMirrorGroups(dataContext, mirrorDetailDefinition, yValueEncodingDefinitions, plotContext, scaleModel);
            }
            return BuildPlainGroups(dataContext, yValueEncodingDefinitions, plotContext, scaleModel);
        }
        /// <summary>
        /// One group per value encoding, each built over the full data slices with its own axis
        /// created from that encoding; group order follows valueEncodingDefinitions.
        /// </summary>
        private List<CartesianGroupData> BuildPlainGroups(IDataSource2 context, IFilterableEncoding[] valueEncodingDefinitions, PlotContext expressionHost, IDimension categoryDimension)
        {
            IDimension yDimensionDefinition = null;
            List<CartesianGroupData> result = new List<CartesianGroupData>();
            foreach (var definition in valueEncodingDefinitions)
            {
                yDimensionDefinition = CreateCategoryAxis(definition, context);
                ArrayExtensions.Append(result, new CartesianGroupData[]
                {
                    CreateGroup(categoryDimension, yDimensionDefinition, expressionHost, definition, context._buildDataSlices(null, null))
                });
            }
            return result;
        }
        /// <summary>
        /// Splits the data by the mirror detail field and uses only the first two resulting groups
        /// as the two halves. Each value encoding yields a linked pair, so two encodings give four
        /// groups ordered first half, second half, first half, second half.
        /// </summary>
        private List<CartesianGroupData> BuildMirrorGroups(IDataSource2 context, IGroupedFieldDefinition xDetailEncodingDefinition, IFilterableEncoding[] valueEncodingDefinitions, PlotContext expressionHost, IDimension categoryDimension)
        {
            var dataSources = QueryDetailGroups(context, xDetailEncodingDefinition);
            List<CartesianGroupData> resultList = new List<CartesianGroupData>();
            // When fewer than two detail groups exist, a missing half gets a null key here and,
            // below, slices from _buildDataSlices(0, 0) instead of a detail group's slices.
            var xdef0 = new DetailValue(xDetailEncodingDefinition, dataSources.Count > 0 ? ArrayExtensions.Get(dataSources, 0).key : null);
            var xdef1 = new DetailValue(xDetailEncodingDefinition, dataSources.Count > 1 ? ArrayExtensions.Get(dataSources, 1).key : null);
            foreach (var definition in valueEncodingDefinitions)
            {
                var pair = CreateMirrorGroup(dataSources.Count > 0 ? ArrayExtensions.Get(dataSources, 0)._dataSlices : context._buildDataSlices(0, 0), xdef0, expressionHost, definition, categoryDimension, false);
                // The second half is created with reversed set to true, the first with false.
                var pair2 = CreateMirrorGroup(dataSources.Count > 1 ? ArrayExtensions.Get(dataSources, 1)._dataSlices : context._buildDataSlices(0, 0), xdef1, expressionHost, definition, categoryDimension, true);
                // Each half points to the other, so either can reach its counterpart.
                pair._mirrorGroup = pair2;
                pair2._mirrorGroup = pair;
                ArrayExtensions.Append(resultList, new CartesianGroupData[]
                {
                    pair
                });
                ArrayExtensions.Append(resultList, new CartesianGroupData[]
                {
                    pair2
                });
            }
            return resultList;
        }
        /// <summary>
        /// Builds a data source limited to the given slices, creates the group's axis from that
        /// narrowed source rather than the full one, and wraps both in a mirrored group. When the
        /// narrowed source is null the group gets null slices.
        /// </summary>
        private IMirrorGroup CreateMirrorGroup(IDataSlice xDataSlices, IGroupingKeyDefinition detailDefinition, PlotContext expressionHost, IFilterableEncoding dataFieldDefinition, IDimension categoryDimension, bool reversed)
        {
            var content = dataSource._getDataSourceDefinition()._buildDataSourceWithSlices(xDataSlices);
            var yDimensionDefinition = CreateCategoryAxis(dataFieldDefinition, content);
            return new MirroredCartesianChartData(this, categoryDimension, yDimensionDefinition, expressionHost, dataFieldDefinition, content != null ? content._buildDataSlices(null, null) : null, detailDefinition, reversed);
        }
        /// <summary>
        /// Order matters: groups need scaleModel from InitializeScale, points need the groups, and
        /// series must exist before points are assigned to them. SeriesList ends up holding, group
        /// by group, the contents of each group's filtered series list after FilterSeriesPoints has
        /// run on it.
        /// </summary>
        public override void _initialize()
        {
            InitializeScale();
            List<CartesianGroupData> valueList = BuildGroups(dataSource, _definition);
            Groups = valueList;
            // Reset before filling so it holds only this run's series.
            SeriesList = new List<SeriesData>();
            BuildGroupedSeries(valueList);
            Points = BuildPointsTree(valueList);
            foreach (var group in valueList)
            {
                // Points is the flat list across all groups; AssignPointsToSeries skips points
                // whose group differs from the series' group.
                AssignPointsToSeries(Points, group._getCartesianSeriesListData());
                FilterSeriesPoints(group._getCartesianSeriesListData());
                ArrayExtensions.Append(SeriesList, ArrayExtensions.toArray(group._getCartesianFilteredSeriesListData()));
            }
        }
        protected IDataSource2 GetDataSource()
        {
            return dataSource;
        }
        /// <summary>
        /// Builds the category tree, creates the category dimension, then reconciles the two: it
        /// indexes the dimension's current values by joined key and either sorts the root nodes for
        /// a non-categorical scale or adds values found in the tree but missing from the dimension
        /// for a categorical one.
        /// </summary>
        protected void InitializeScale()
        {
            var content = GetDataSource();
            categoryNodes = BuildCategoryNodes(content);
            scaleModel = CreateValueAxis(plotContext, content);
            var values = scaleModel._dimensionValues();
            // Keyed by JoinKeys of a value's key path and raw value, the same composite shape
            // FindValueModel and BuildPointsTree use, so lookups agree across them.
            var table = new BucketDictionary<ChartValue, IDimensionValue>();
            foreach (var c in values)
            {
                table._set(JoinKeys(c.Keys, c.rawValue), c);
            }
            if (scaleModel._getDefinition()._getDefaultScaleType() != ValueScaleType.Categorical)
            {
                // Only the root list is sorted, by Key with the default data value comparer; child
                // lists keep their query order.
                ArrayExtensions.SortWith(categoryNodes, new Func<CategoryModel, CategoryModel, double>((left, right) => DataValueComparer._defaultDataValueTypeComparer._compare(left.Key, right.Key)));
            }
            else
            {
                foreach (var dataValue in CollectDimensionValues(categoryNodes))
                {
                    // Values already in the dimension are skipped, matched on the full key path
                    // and not only on the raw value.
                    if (!table._has(JoinKeys(dataValue.Keys, dataValue.rawValue)))
                    {
                        scaleModel._addValue(dataValue);
                        // Passes the new count of dimension values; if the dimension held 3
                        // values, the one just added is updated with 4.
                        dataValue._updatevalue(scaleModel._dimensionValues().Count);
                    }
                }
            }
        }
        /// <summary>
        /// Runs one grouping query over the category fields and turns the nested result into
        /// CategoryNode trees. Returns an empty list when context is null.
        /// </summary>
        protected List<CategoryModel> BuildCategoryNodes(IDataSource2 context)
        {
            var c = _definition._getGenericEncodingsDefinition()._getCartesianCategoryEncodingDefinition();
            var dataFieldDefinitions = ArrayExtensions.slice(c._dataFieldDefinitions);
            List<SliceSort> sorts = new List<SliceSort>();
            // The sort applies to the first category field, using the encoding's slice sort
            // definition.
            ArrayExtensions.Append(sorts, new SliceSort[]
            {
                new SortingOption(c._dataSliceSortDefinition, ArrayExtensions.Get(dataFieldDefinitions, 0))
            });
            var filters = new List<FilterItem>();
            if (c._filterDefinition != null)
            {
                ArrayExtensions.Append(filters, new FilterItem[]
                {
                    new DataFilterDefinition(c._filterDefinition, new List<IDataFieldDefinition>())
                });
            }
            // Null when nulls are kept; with _excludeNulls every grouping level gets the category
            // filter.
            var valueFilter = c._excludeNulls ? NamedFilter._categoryFilter : null;
            var groups = new List<DataGroupDefinition>();
            // Groupings are appended from the last category field to the first, the same order
            // BuildPointsTree uses for its hierarchy groupings.
            foreach (var c1 in ArrayExtensions.reverse(dataFieldDefinitions))
            {
                ArrayExtensions.Append(groups, new DataGroupDefinition[]
                {
                    new GroupingOption(new GroupingDefinition(c1, c._sortDefinition, valueFilter, c._dateMode), null)
                });
            }
            var aggregates = new List<AggregateItem>();
            // Label aggregates are computed per category group so each node carries them in
            // ValuesByName; the common filters follow the category filter.
            ArrayExtensions.Append(aggregates, ArrayExtensions.toArray(GetLabelAggregates()));
            ArrayExtensions.Append(filters, ArrayExtensions.toArray(GetFilterDefinitions()));
            var root = new List<CategoryModel>();
            if (context != null)
            {
                // The query is assembled as filter, aggregate, sort, then group. The traversal
                // passes each group with its parent node, and the node returned by the callback
                // becomes the parent for that group's children.
                TreeTraversal._traverseGrouping<CategoryModel, IDataSourceSlices>(context._getDataSourceDefinition()._buildQuery(context)
                                      .filter(filters)
                                      .aggregate(aggregates)
                                      .orderBy(sorts)
                                      .groupBy(groups)
                                      .query().groups, null, 0, (parentDataGroup, currentDataGroup, depth) =>
                                      {
                                          CategoryModel item = new CategoryNode(currentDataGroup.key
                                              , currentDataGroup._dataSlices
                                              , parentDataGroup
                                              , currentDataGroup.definitions
                                              , currentDataGroup.ValuesByName);
                                          // Top-level groups have no parent and go into root;
                                          // deeper ones hang off their parent's children list, so
                                          // returning root returns the whole tree.
                                          if (parentDataGroup != null)
                                          {
                                              ArrayExtensions.Append(parentDataGroup._getChildren(), new CategoryModel[]
                                              {
                                                  item
                                              });
                                          }
                                          else
                                          {
                                              ArrayExtensions.Append(root, new CategoryModel[]
                                              {
                                                  item
                                              });
                                          }
                                          return item;
                                      });
            }
            return root;
        }
        /// <summary>
        /// Adds series to groups: one per detail value per group when a cluster/stack detail
        /// encoding exists, else one per group built from the group's own slices.
        /// </summary>
        protected void BuildGroupedSeries(List<CartesianGroupData> groups)
        {
            var detailDefinition = _definition._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();
            if (detailDefinition != null)
            {
                // Detail values come from a separate query over the whole data source, grouped
                // only by the detail field and filtered by the common filters, so every group
                // receives the same set of detail series; detail values X and Y with two groups
                // give four series.
                var query = dataSource._getDataSourceDefinition()._buildQuery(dataSource);
                var groupings = new List<DataGroupDefinition>();
                ArrayExtensions.Append(groupings, new DataGroupDefinition[]
                {
                    new GroupingOption(new GroupingDefinition(detailDefinition._dataFieldDefinition, detailDefinition._sortDefinition, null, null), null)
                });
                var filters = new List<FilterItem>();
                ArrayExtensions.Append(filters, ArrayExtensions.toArray(GetFilterDefinitions()));
                TreeTraversal._traverseDFS<IDataSourceSlices>(query.filter(filters).groupBy(groupings).query().groups, (node, depth) =>
                {
                    foreach (var group in groups)
                    {
                        // Each series carries the detail value built from the node's key, which
                        // AssignPointsToSeries later compares with each point's detail.
                        var series = CreateSeries(group, new DetailValue(detailDefinition, node.key), node._dataSlices);
                        ArrayExtensions.Append(group._getCartesianSeriesListData(), new SeriesData[]
                        {
                            series
                        });
                    }
                }, 0);
                // Returning here keeps the detail-free branch below from also running.
                return;
            }
            foreach (var group in groups)
            {
                var series = CreateSeries(group, null, group._dataSlices);
                // A null series is dropped, so a group may end up with no series.
                if (series != null)
                {
                    ArrayExtensions.Append(group._getCartesianSeriesListData(), new SeriesData[]
                    {
                        series
                    });
                }
            }
        }
        /// <summary>
        /// Checks every point against every series: same group by reference, and either equal
        /// detail values or both null. A point with a detail value never lands in a series without
        /// one, and the reverse.
        /// </summary>
        private void AssignPointsToSeries(List<CartesianPointData> points, List<SeriesData> seriesList)
        {
            foreach (var point in points)
            {
                foreach (var series in seriesList)
                {
                    if ((object)point._getCartesianGroupData() != (object)series._getCartesianGroupData())
                    {
                        continue;
                    }
                    var sameDetail = point._detailValue() != null && series._detailValue() != null && DetailValueComparer._detailValueEqualityComparer._equalsWith(point._detailValue(), series._detailValue());
                    if (sameDetail || (point._detailValue() == null && series._detailValue() == null))
                    {
                        ArrayExtensions.Append(series._getCartesianPointsData(), new CartesianPointData[]
                        {
                            point
                        });
                    }
                }
            }
        }
        /// <summary>
        /// Runs one aggregating query per group and turns its leaf rows into points, then orders
        /// them by the category tree. Each point is added both to the returned flat list and to its
        /// group's own point list.
        /// </summary>
        protected virtual List<CartesianPointData> BuildPointsTree(List<CartesianGroupData> groups)
        {
            var points = new List<CartesianPointData>();
            var categoryEncodingDefinition = _definition._getGenericEncodingsDefinition()._getCartesianCategoryEncodingDefinition();
            // Reversed category field list, used for the groupings in the same order as
            // BuildCategoryNodes; its count also bounds how far FindValueModel walks up a row's
            // parents.
            var hierarchyDefinitions = ArrayExtensions.reverse(ArrayExtensions.slice(categoryEncodingDefinition._dataFieldDefinitions));
            var yDetailEncodingDefinition = _definition._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();
            var xDetailEncodingDefinition = GetMirrorDetailDefinition();
            foreach (var valueEntry in groups)
            {
                var xDimension = valueEntry.GetXAxis();
                var yDimension = valueEntry.GetYAxis();
                // Filled only for a categorical axis; otherwise it stays empty and FindValueModel
                // falls back to new values.
                var xDimensionMap = new BucketDictionary<ChartValue, IDimensionValue>();
                if (xDimension._getDefinition()._getDefaultScaleType() == ValueScaleType.Categorical)
                {
                    foreach (var value in xDimension._dimensionValues())
                    {
                        var key = JoinKeys(value.Keys, value.rawValue);
                        xDimensionMap._set(key, value);
                    }
                }
                var yDimensionMap = new BucketDictionary<ChartValue, IDimensionValue>();
                if (yDimension._getDefinition()._getDefaultScaleType() == ValueScaleType.Categorical)
                {
                    foreach (var value in yDimension._dimensionValues())
                    {
                        // Keyed by raw value alone, unlike the x map, which uses the full key
                        // path.
                        yDimensionMap._set(value.rawValue, value);
                    }
                }
                var filters = new List<FilterItem>();
                var groupings = new List<DataGroupDefinition>();
                var aggregateitems = new List<AggregateItem>();
                var visitTree = dataSource._getDataSourceDefinition()._buildQuery(dataSource);
                // Grouping order is mirror detail, then cluster/stack detail, then category
                // fields; the code after the query relies on this when it peels the detail levels
                // off the result.
                if (xDetailEncodingDefinition != null)
                {
                    ArrayExtensions.Append(groupings, new DataGroupDefinition[]
                    {
                        new GroupingOption(new GroupingDefinition(xDetailEncodingDefinition._dataFieldDefinition, xDetailEncodingDefinition._sortDefinition, null, null), null)
                    });
                }
                if (yDetailEncodingDefinition != null)
                {
                    ArrayExtensions.Append(groupings, new DataGroupDefinition[]
                    {
                        new GroupingOption(new GroupingDefinition(yDetailEncodingDefinition._dataFieldDefinition, yDetailEncodingDefinition._sortDefinition, null, null), null)
                    });
                }
                // With _excludeNulls one category filter covers all category fields at once.
                if (categoryEncodingDefinition._excludeNulls)
                {
                    ArrayExtensions.Append(filters, new FilterItem[]
                    {
                        new DataFilterDefinition(NamedFilter._categoryFilter, hierarchyDefinitions)
                    });
                }
                if (categoryEncodingDefinition._filterDefinition != null)
                {
                    ArrayExtensions.Append(filters, new FilterItem[]
                    {
                        new DataFilterDefinition(categoryEncodingDefinition._filterDefinition, new List<IDataFieldDefinition>())
                    });
                }
                foreach (var eachHierarchyDefinition in hierarchyDefinitions)
                {
                    ArrayExtensions.Append(groupings, new DataGroupDefinition[]
                    {
                        new GroupingOption(new GroupingDefinition(eachHierarchyDefinition, categoryEncodingDefinition._sortDefinition, null, categoryEncodingDefinition._dateMode), null)
                    });
                }
                var yBaseValueDefinition = valueEntry._yValueDefinition();
                if (yBaseValueDefinition is IValueFieldEncoding)
                {
                    var yValueDefinition = (yBaseValueDefinition as IValueFieldEncoding);
                    var yValueFieldDefinition = yValueDefinition._fieldDefinition;
                    var aggregate = yValueDefinition._aggregate;
                    // An unset aggregate defaults to Sum.
                    if (!aggregate.HasValue)
                    {
                        aggregate = Aggregate.Sum;
                    }
                    // Key under which the aggregated value appears in ValuesByName: the
                    // aggregate's name, then "(" and the field name. buildCategoryValuePoints
                    // rebuilds the same string to read the value back, so the two must stay
                    // identical.
                    string valueKey = OptionEnumConverters._toStringFromAggregate(aggregate.Value) + "(" + yValueFieldDefinition._getFieldName();
                    if (yValueDefinition._excludeNulls)
                    {
                        ArrayExtensions.Append(filters, new FilterItem[]
                        {
                            new DataFilterDefinition(NamedFilter._valueFilter, new List<IDataFieldDefinition>
                            {
                                yValueFieldDefinition
                            })
                        });
                    }
                    if (yValueDefinition._filterDefinition != null)
                    {
                        ArrayExtensions.Append(filters, new FilterItem[]
                        {
                            new DataFilterDefinition(yValueDefinition._filterDefinition, new List<IDataFieldDefinition>())
                        });
                    }
                    ArrayExtensions.Append(aggregateitems, new AggregateItem[]
                    {
                        new AggregateFieldDefinition(yValueFieldDefinition, aggregate.Value, valueKey)
                    });
                }
                else if (yBaseValueDefinition is IRangeFieldEncoding)
                {
                    var yValueDefinition = (yBaseValueDefinition as IRangeFieldEncoding);
                    var yValueLowerFieldDefinition = yValueDefinition._lowerFieldDefinition;
                    var yValueUpperFieldDefinition = yValueDefinition._upperFieldDefinition;
                    var aggregate = yValueDefinition._aggregate;
                    // An unset aggregate defaults to Max for the lower field and Min for the upper
                    // field; a set aggregate applies to both.
                    var yValueInfierAggregate = (aggregate.HasValue ? aggregate.Value : Aggregate.Max);
                    string yValueLowerFieldValueKey = OptionEnumConverters._toStringFromAggregate(yValueInfierAggregate) + "(" + yValueLowerFieldDefinition._getFieldName();
                    var yValueSuperiorAggregate = (aggregate.HasValue ? aggregate.Value : Aggregate.Min);
                    string yValueUpperFieldValueKey = OptionEnumConverters._toStringFromAggregate(yValueSuperiorAggregate) + "(" + yValueUpperFieldDefinition._getFieldName();
                    if (yValueDefinition._excludeNulls)
                    {
                        ArrayExtensions.Append(filters, new FilterItem[]
                        {
                            new DataFilterDefinition(NamedFilter._valueFilter, new List<IDataFieldDefinition>
                            {
                               yValueLowerFieldDefinition,
                               yValueUpperFieldDefinition
                            })
                        });
                    }
                    if (yValueDefinition._filterDefinition != null)
                    {
                        ArrayExtensions.Append(filters, new FilterItem[]
                        {
                            new DataFilterDefinition(yValueDefinition._filterDefinition, new List<IDataFieldDefinition>())
                        });
                    }
                    ArrayExtensions.Append(aggregateitems, new AggregateItem[]
                    {
                       new AggregateFieldDefinition(yValueLowerFieldDefinition, yValueInfierAggregate, yValueLowerFieldValueKey)
                    });
                    ArrayExtensions.Append(aggregateitems, new AggregateItem[]
                    {
                       new AggregateFieldDefinition(yValueUpperFieldDefinition, yValueSuperiorAggregate, yValueUpperFieldValueKey)
                    });
                }
                // hierarchyDefinitions is reversed, so its last element is the first category
                // field; its Sum is requested for every group alongside the value aggregates.
                var lastHierarchyDefinition = ArrayExtensions.Get(hierarchyDefinitions, hierarchyDefinitions.Count - 1);
                ArrayExtensions.Append(aggregateitems, new AggregateItem[]
                {
                    new AggregateFieldDefinition(lastHierarchyDefinition, Aggregate.Sum, OptionEnumConverters._toStringFromAggregate(Aggregate.Sum) + "(" + lastHierarchyDefinition._getFieldName())
                });
                // Encoding, extend, text and tooltip aggregates are added after the value
                // aggregates, and the common filters after the encoding filters.
                ArrayExtensions.Append(aggregateitems, ArrayExtensions.toArray(GetEncodingAggregates()));
                ArrayExtensions.Append(aggregateitems, ArrayExtensions.toArray(GetExtendAggregates()));
                ArrayExtensions.Append(aggregateitems, ArrayExtensions.toArray(GetTextAggregates()));
                ArrayExtensions.Append(aggregateitems, ArrayExtensions.toArray(GetTooltipAggregates()));
                ArrayExtensions.Append(filters, ArrayExtensions.toArray(GetFilterDefinitions()));
                var budgetDataTable = visitTree.filter(filters).groupBy(groupings).aggregate(aggregateitems).query();
                List<IDataSourceSlices> categoryModels = new List<IDataSourceSlices>();
                // For a mirrored group only rows under the top-level mirror group whose key equals
                // this half's key are used; if none matches, the list stays empty and the group
                // gets no points.
                if (xDetailEncodingDefinition != null && valueEntry is IMirrorGroup)
                {
                    foreach (var group in budgetDataTable.groups)
                    {
                        if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(group.key, (valueEntry as IMirrorGroup)._mirrorDimension()._key()))
                        {
                            categoryModels = group._getChildren();
                            break;
                        }
                    }
                }
                else
                {
                    categoryModels = budgetDataTable.groups;
                }
                var yValueGroup = new BucketDictionary<ChartValue, List<CartesianPointData>>();
                // With a cluster/stack detail, each top-level row is a detail value and its
                // children are the category rows; otherwise the rows are category rows directly.
                if (yDetailEncodingDefinition != null)
                {
                    foreach (var group in categoryModels)
                    {
                        var seriesKeys = new DetailValue(yDetailEncodingDefinition, group.key);
                        this.buildCategoryValuePoints(valueEntry, seriesKeys, group._getChildren(), hierarchyDefinitions, xDimension, yDimension, xDimensionMap, yDimensionMap, yValueGroup);
                    }
                }
                else
                {
                    this.buildCategoryValuePoints(valueEntry, null, categoryModels, hierarchyDefinitions, xDimension, yDimension, xDimensionMap, yDimensionMap, yValueGroup);
                }
                // Walks the category tree in its own order, so points follow the tree, including
                // the root sort from InitializeScale, rather than query order. Only leaves are
                // used, and a query row whose key path matches no leaf gives no point.
                TreeTraversal._traverseDFS<CategoryModel>(categoryNodes, (eachTreeResult, depth) =>
                {
                    if (eachTreeResult._getChildren().Count > 0)
                    {
                        return;
                    }
                    // Same JoinKeys shape that buildCategoryValuePoints uses for its bucket key,
                    // so leaf keys and point keys meet.
                    var values = yValueGroup._get(JoinKeys(eachTreeResult._getKeys(), eachTreeResult.Key));
                    if (values != null)
                    {
                        foreach (var item in values)
                        {
                            ArrayExtensions.Append(points, new CartesianPointData[]
                            {
                                item
                            });
                            ArrayExtensions.Append(valueEntry._getCartesianPointsData(), new CartesianPointData[]
                            {
                                item
                            });
                        }
                    }
                }, 0);
            }
            return points;
        }
        /// <summary>
        /// Groups the whole data source by the detail field with the common filters; the order of
        /// the returned groups decides which becomes the first and which the second mirror half.
        /// </summary>
        private List<IDataSourceSlices> QueryDetailGroups(IDataSource2 context, IGroupedFieldDefinition detailDefinition)
        {
            var query = context._getDataSourceDefinition()._buildQuery(context);
            var groupings = new List<DataGroupDefinition>();
            ArrayExtensions.Append(groupings, new DataGroupDefinition[]
            {
                new GroupingOption(new GroupingDefinition(detailDefinition._dataFieldDefinition, detailDefinition._sortDefinition, null, null), null)
            });
            var filters = new List<FilterItem>();
            ArrayExtensions.Append(filters, ArrayExtensions.toArray(GetFilterDefinitions()));
            return query.filter(filters).groupBy(groupings).query().groups;
        }
        /// <summary>
        /// Builds the category key path of a query row and looks it up in the dimension map. It
        /// walks from the row toward the root but at most definitions.Count levels, which keeps
        /// detail group keys above the category levels out of the path. With two category fields, a
        /// leaf B under row A gives keys [A, B] after reversal, looked up as JoinKeys([A, B], B); a
        /// miss returns a new DataValue2, so the result is never null.
        /// </summary>
        protected IDimensionValue FindValueModel(IDataSourceSlices node, List<IDataFieldDefinition> definitions, IDimension dimension, BucketDictionary<ChartValue, IDimensionValue> dimensionMap)
        {
            var current = node;
            var level = definitions.Count - 1;
            var keys = new List<ChartValue>();
            while (current != null && level >= 0)
            {
                ArrayExtensions.Append(keys, new ChartValue[]
                {
                    current.key
                });
                current = current._getParent();
                level -= 1;
            }
            keys = ArrayExtensions.reverse(keys);
            var key = node.key;
            IDimensionValue result = dimensionMap._get(JoinKeys(keys, key));
            if (result == null)
            {
                result = new DataValue2(key, keys, null);
            }
            return result;
        }
        /// <summary>
        /// Visits leaf rows only, turns each into a point with x from FindValueModel and y from the
        /// row's aggregates, and buckets points by x key in yValueGroup, so several points, such as
        /// one per detail value, can share one category.
        /// </summary>
        protected virtual void buildCategoryValuePoints(CartesianGroupData dataValue, IGroupingKeyDefinition detailDefinition, List<IDataSourceSlices> dataValueItems, List<IDataFieldDefinition> hierarchyDefinitions, IDimension xDimension, IDimension yDimension, BucketDictionary<ChartValue, IDimensionValue> xDimensionMap, BucketDictionary<ChartValue, IDimensionValue> yDimensionMap, BucketDictionary<ChartValue, List<CartesianPointData>> yValueGroup)
        {
            TreeTraversal._traverseDFS<IDataSourceSlices>(dataValueItems, (categoryItem, depth) =>
            {
                if (categoryItem._getChildren().Count > 0)
                {
                    return;
                }
                var newXDimension = FindValueModel(categoryItem, hierarchyDefinitions, xDimension, xDimensionMap);
                CartesianPointData content = null;
                var yBaseValueDefinition = dataValue._yValueDefinition();
                if (yBaseValueDefinition is IValueFieldEncoding)
                {
                    var yValueDefinition = (yBaseValueDefinition as IValueFieldEncoding);
                    var yValueFieldDefinition = yValueDefinition._fieldDefinition;
                    var aggregate = yValueDefinition._aggregate;
                    if (!aggregate.HasValue)
                    {
                        aggregate = Aggregate.Sum;
                    }
                    string valueKey = OptionEnumConverters._toStringFromAggregate(aggregate.Value) + "(" + yValueFieldDefinition._getFieldName();
                    // Read back with the key built exactly as in BuildPointsTree.
                    var dataValueAdapter = categoryItem.ValuesByName._get(valueKey);
                    IDimensionValue yReferenceValue = yDimensionMap._get(dataValueAdapter);
                    if (yReferenceValue == null)
                    {
                        yReferenceValue = new DataValue2(dataValueAdapter, null, null);
                    }
                    // On a categorical y axis the map result is discarded in favour of a linear
                    // search over the axis values; no match leaves it null and no point is made.
                    if (yDimension._getDefinition()._getDefaultScaleType() == ValueScaleType.Categorical)
                    {
                        yReferenceValue = null;
                        foreach (var eachDimensionValue in yDimension._dimensionValues())
                        {
                            if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(dataValueAdapter, eachDimensionValue.rawValue))
                            {
                                yReferenceValue = eachDimensionValue;
                                break;
                            }
                        }
                    }
                    if (yReferenceValue != null)
                    {
                        content = new CategoryYPoint(dataValue, categoryItem._dataSlices, newXDimension, yReferenceValue, detailDefinition, BuildExtendMap(categoryItem.ValuesByName), categoryItem.ValuesByName);
                    }
                }
                else if (yBaseValueDefinition is IRangeFieldEncoding)
                {
                    var yValueDefinition = (yBaseValueDefinition as IRangeFieldEncoding);
                    var yValueLowerFieldDefinition = yValueDefinition._lowerFieldDefinition;
                    var yValueUpperFieldDefinition = yValueDefinition._upperFieldDefinition;
                    var aggregate = yValueDefinition._aggregate;
                    // Same defaults as BuildPointsTree: Max for the lower field and Min for the
                    // upper field when the aggregate is unset.
                    string yValueLowerFieldValueKey = OptionEnumConverters._toStringFromAggregate(aggregate.HasValue ? aggregate.Value : Aggregate.Max) + "(" + yValueLowerFieldDefinition._getFieldName();
                    string yValueUpperFieldValueKey = OptionEnumConverters._toStringFromAggregate(aggregate.HasValue ? aggregate.Value : Aggregate.Min) + "(" + yValueUpperFieldDefinition._getFieldName();
                    var yDimensionLowerProperty = categoryItem.ValuesByName._get(yValueLowerFieldValueKey);
                    IDimensionValue yReferenceValue = yDimensionMap._get(yDimensionLowerProperty);
                    if (yReferenceValue == null)
                    {
                        yReferenceValue = new DataValue2(yDimensionLowerProperty, null, null);
                    }
                    var yDimensionUpperProperty = categoryItem.ValuesByName._get(yValueUpperFieldValueKey);
                    IDimensionValue yUpperReferenceValue = yDimensionMap._get(yDimensionUpperProperty);
                    if (yUpperReferenceValue == null)
                    {
                        yUpperReferenceValue = new DataValue2(yDimensionUpperProperty, null, null);
                    }
                    // On a categorical axis each bound is searched for separately among the axis
                    // values.
                    if (yDimension._getDefinition()._getDefaultScaleType() == ValueScaleType.Categorical)
                    {
                        yReferenceValue = null;
                        foreach (var eachDimensionValue in yDimension._dimensionValues())
                        {
                            if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(yDimensionLowerProperty, eachDimensionValue.rawValue))
                            {
                                yReferenceValue = eachDimensionValue;
                                break;
                            }
                        }
                        yUpperReferenceValue = null;

                        foreach (var eachDimensionValue in yDimension._dimensionValues())
                        {
                            if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(yDimensionUpperProperty, eachDimensionValue.rawValue))
                            {
                                yUpperReferenceValue = eachDimensionValue;
                                break;
                            }
                        }
                    }
                    // A range point needs both bounds; if either is missing, content stays null
                    // and the row yields no point.
                    if (yReferenceValue != null)
                    {
                        if (yUpperReferenceValue != null)
                        {
                            content = new CategoryRangePoint(dataValue, categoryItem._dataSlices, newXDimension, yReferenceValue, yUpperReferenceValue, detailDefinition, BuildExtendMap(categoryItem.ValuesByName), categoryItem.ValuesByName);
                        }
                    }
                }
                if (content != null)
                {
                    // Bucket key is the x value's key path joined with its raw value.
                    var seriesKey = JoinKeys(newXDimension.Keys, newXDimension.rawValue);
                    var values = yValueGroup._get(seriesKey);
                    // The first point for a key creates its bucket.
                    if (values == null)
                    {
                        values = new List<CartesianPointData>();
                        yValueGroup._set(seriesKey, values);
                    }
                    ArrayExtensions.Append(values, new CartesianPointData[]
                    {
                        content
                    });
                }
            }, 0);
        }
        /// <summary>
        /// DFS callback for _getHierarchicalDimensions. Leaf nodes are skipped; a non-leaf node is
        /// added, with its key, key path and aggregate values, to the first dimension whose field
        /// definition list equals the node's definitions, and to none if no dimension matches.
        /// </summary>
        private void add(CategoryModel node, int depth)
        {
            if (node._getChildren().Count == 0)
                return;
            foreach (var definition in hierarchicalDimensions)
            {
                var nodeDefinition = ArrayExtensions.slice(definition._getDefinition()._getDataFieldDefinitions());
                if (DataFieldDefinitionComparers._dataFieldDefinitionArrayEqualityComparer._equalsWith(nodeDefinition, node._definitions))
                {
                    var dimensionValue = new DataValue2(node.Key, node._getKeys(), node._aggregateValues);
                    definition._addValue(dimensionValue);
                    return;
                }
            }
        }
    }

}
