/*
 * Runs a legend data query. It takes a slice over every index of the data source, narrows it with
 * each queued filter and reorders it with each queued sort. It then builds either a nested tree of
 * group nodes or flat per-item maps. Group nodes are built level by level by bucketing items on a
 * grouping key, then sorted, then visited depth-first to store aggregate and select values by
 * field name. The queued lists are reset after every call, so fields must be queued again before
 * the next query.
 */
using System.Collections.Generic;

using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  /// <summary>
  /// Group sorting and every sum or aggregate share the single aggregator given to the constructor.
  /// </summary>
  internal class DataQuery : AggregateQueryBuilder {
    /// <summary>
    /// Both policies are only used when a filter definition has a name, in ApplyFilter and in
    /// ApplyGroupFilter.
    /// </summary>
    private readonly IFilterPolicy firstFilterPolicy;
    private readonly IFilterPolicy secondFilterPolicy;

    private readonly IItemsDataSource itemsDataSource;

    private readonly IAggregator2 aggregator;

    public DataQuery(IItemsDataSource dataSource, IAggregator2 valueAggregator, IFilterPolicy firstPolicy, IFilterPolicy secondPolicy) {
      firstFilterPolicy = firstPolicy;
      secondFilterPolicy = secondPolicy;

      itemsDataSource = dataSource;
      aggregator = valueAggregator;
    }

    public override QueryPlan query() {
      var plan = new QueryPlan();
      // Starts from a slice covering all of the data source's indexes, so filters and sorts work
      // on a slice rather than on the data source itself.
      IItemsDataSourceHolder source = new DataSlice(itemsDataSource, itemsDataSource._getIndexes().slice());

      // Filters run in the order they were queued, and each one receives the previous one's
      // output.
      foreach (var filter in filterList) {
        source = ApplyFilter(filter, source);
      }

      foreach (var sort in orderList) {
        source = ApplySort(sort, source);
      }

      // These three loops only record field names in the plan info; the values are computed
      // further down.
      foreach (var group in groupList) {
        plan.info.groupFields.Append(group.groupingField);
      }

      foreach (var aggregateItem in aggregateList) {
        plan.info.aggregateFields.Append(aggregateItem.aggregateField);
      }

      foreach (var field in selectList) {
        plan.info.selectFields.Append(field.dataFieldDefinition._getFieldName());
      }

      // A sliced list is passed because BuildGroupLevel removes definitions with shift, which
      // would otherwise empty groupList itself.
      List<IDataSourceSlices> groups = BuildGroups(groupList.slice(), source, null);
      if (groups.Count > 0) {
        // AssignAggregates runs on every node of the tree, including the children that
        // BuildGroupLevel attached, starting at depth 0.
        TreeTraversal._traverseDFS(groups, AssignAggregates, 0);

        foreach (var group in groups) {
          plan.groups.Append(group);
        }
      } else {
        plan.items = BuildItems(selectList, source);

        // Items are empty when no select fields are queued or the filtered source has no items.
        // Then, if aggregates are queued, one map holds each aggregate over the whole filtered
        // source. For example, two aggregate items give one map with two values. With neither
        // select fields nor aggregates, the plan has no items.
        if (plan.items.Count == 0) {
          if (aggregateList.Count > 0) {
            var map = new DataSliceMap(source);

            for (var index = 0; index < aggregateList.Count; index++) {
              var aggregateItem = aggregateList.Get(index);
              string fieldName = aggregateItem.aggregateField;
              map.ValuesByName._set(fieldName, ComputeAggregate(aggregateItem, source));
            }

            plan.items.Append(map);
          }
        } else {
          // Each per-item map gets its aggregates computed over its own one-item slice, not over
          // the whole source.
          for (var index = 0; index < plan.items.Count; index++) {
            var item = plan.items.Get(index);

            for (var aggregateIndex = 0; aggregateIndex < aggregateList.Count; aggregateIndex++) {
              var aggregateItem = aggregateList.Get(aggregateIndex);
              string fieldName = aggregateItem.aggregateField;
              item.ValuesByName._set(fieldName, ComputeAggregate(aggregateItem, (item._dataSlices) as DataSlice));
            }
          }
        }
      }

      // The builder's lists are cleared so that the next query starts empty.
      groupList = new List<DataGroupDefinition>();
      selectList = new List<DataFieldOptionBase>();
      aggregateList = new List<AggregateItem>();
      orderList = new List<SliceSort>();
      filterList = new List<FilterItem>();

      return plan;
    }

    /// <summary>
    /// A missing definition leaves the source unchanged. A named definition goes through DataFilter
    /// with this filter's field names and both policies. An unnamed one goes through
    /// ChartDataFilter.
    /// </summary>
    private IItemsDataSourceHolder ApplyFilter(FilterItem filter, IItemsDataSourceHolder source) {
      IFilterDefinition index = filter.filterDefinition;

      if (index == null) {
        return source;
      }

      if (index.Name != null) {
        var fieldNames = filter.dataFieldDefinitions.Map(field => field._getFieldName());

        return new DataFilter(index, fieldNames, firstFilterPolicy, secondFilterPolicy)._filter(source);
      }

      return new ChartDataFilter(index)._filter(source);
    }

    private IItemsDataSourceHolder ApplySort(SliceSort sort, IItemsDataSourceHolder source) {
      var sorter = new DataSorter(sort.sortDefinition, sort.dataFieldDefinition);
      return sorter._sort(source);
    }

    private List<IDataSourceSlices> BuildGroups(List<DataGroupDefinition> groups, IItemsDataSourceHolder source, IDataSourceSlices parent = null) {
      if (groups.Count <= 0) {
        return new List<IDataSourceSlices>();
      }

      return BuildGroupLevel(source, groups, parent, aggregator);
    }

    /// <summary>
    /// Makes one map per index in the source, and each select field stores a Sum over that single
    /// item. For example, three indexes and two fields give three maps of two values each. With no
    /// select fields, the result is empty.
    /// </summary>
    private List<IDataSliceLookup> BuildItems(List<DataFieldOptionBase> fields, IItemsDataSourceHolder source) {
      var items = new List<IDataSliceLookup>();

      if (fields.Count > 0) {
        source._indexes.forEach(itemIndex => {
          var slice = new DataSlice(source._itemsDataSource, new List<int>() { itemIndex });
          var map = new DataSliceMap(slice);

          foreach (var field in fields) {
            var fieldName = field.dataFieldDefinition._getFieldName();
            var value = AggregateCalculator._defaultAggregate._aggregate(aggregator, slice, field.dataFieldDefinition._getDataField(),
              Aggregate.Sum, default(int?));
            map.ValuesByName._set(fieldName, value);
          }

          items.Append(map);
        });
      }

      return items;
    }

    /// <summary>
    /// Unlike select fields, which always use Sum, this uses the aggregate kind stored on the item.
    /// </summary>
    private ChartValue ComputeAggregate(AggregateItem aggregateItem, IItemsDataSourceHolder source) => AggregateCalculator._defaultAggregate._aggregate(aggregator, source, aggregateItem.dataFieldDefinition._getDataField(),
      aggregateItem.aggregate, default(int?));

    /// <summary>
    /// The node stores the value of each grouping field, derived from the items in its slice.
    /// </summary>
    private ChartDataNode CreateNode(ChartValue key, IItemsDataSourceHolder slice, IDataSourceSlices parent, List<IDataFieldDefinition> fields) {
      var node = new ChartDataNode(key, slice, parent, fields);

      foreach (var field in fields) {
        var value = DataFieldHelper._toValue(field._getDataField(), slice._getItems());
        node.ValuesByName._set(field._getFieldName(), value);
      }

      return node;
    }

    /// <summary>
    /// Works like ApplyFilter, but the field names come from the grouping definition: one for date
    /// grouping and each listed field for field grouping. Any other definition kind yields an empty
    /// name list.
    /// </summary>
    private IItemsDataSourceHolder ApplyGroupFilter(ISortFilterDefinition definition, IItemsDataSourceHolder source) {
      var filterDefinition = definition._filterDefinition;

      if (filterDefinition == null) {
        return source;
      }

      if (filterDefinition.Name != null) {
        var fieldNames = new List<string>();

        if (definition is IDateGroupingDefinition dateGrouping) {
          fieldNames.Append(dateGrouping._groupingFieldDefinition._getFieldName());
        } else if (definition is IGroupingFieldsDefinition fieldsGrouping) {
          foreach (var field in fieldsGrouping._groupingFieldDefinitions) {
            fieldNames.Append(field._getFieldName());
          }
        }

        return new DataFilter(filterDefinition, fieldNames, firstFilterPolicy, secondFilterPolicy)._filter(source);
      }

      return new ChartDataFilter(filterDefinition)._filter(source);
    }

    private List<IDataSourceSlices> GroupSlices(IGroupingKeyBuilder<ChartValue> keyBuilder, IDataSourceSlices parent, IItemsDataSourceHolder source, DataGroupDefinition group, IAggregator2 groupAggregator) {
      var definition = group.groupingDefinition;
      var fields = new List<IDataFieldDefinition>();

      if (definition is IDateGroupingDefinition dateGrouping) {
        fields.Append(dateGrouping._groupingFieldDefinition);
      } else if (definition is IGroupingFieldsDefinition fieldsGrouping) {
        foreach (var field in fieldsGrouping._groupingFieldDefinitions) {
          fields.Append(field);
        }
      }

      // The group's own filter runs before bucketing, so excluded items never form a bucket.
      var filtered = ApplyGroupFilter(definition, source);
      var keyIndexes = new BucketDictionary<ChartValue, int?>();
      var buckets = new List<ValueIndexes<ChartValue>>();

      // Buckets keep the order in which keys are first seen, and keyIndexes maps each key to its
      // bucket position. For example, keys A, B, A on items 0, 1, 2 give A:[0,2] and B:[1].
      filtered._indexes.forEach(itemIndex => {
        var key = keyBuilder._buildGroupingKey(filtered._itemsDataSource._items.Get(itemIndex));
        var bucketIndex = keyIndexes._get(key);

        if (bucketIndex != null) {
          buckets.Get(bucketIndex.Value).AddIndex(itemIndex);
        } else {
          var newBucket = new ValueIndexes<ChartValue>(key, itemIndex);
          buckets.Append(newBucket);
          // Count - 1 is the position of the bucket just appended.
          keyIndexes._set(key, buckets.Count - 1);
        }
      });

      var nodes = new List<ChartDataNode>();

      foreach (var bucket in buckets) {
        var node = CreateNode(bucket.Value, new DataSlice(filtered._itemsDataSource, bucket.Indexes), parent, fields);

        if (node != null) {
          nodes.Append(node);
        }
      }

      // Bucket order is then replaced by the group's sort definition, evaluated with the shared
      // aggregator.
      var sorter = new DataSliceSorter<ChartDataNode>(group.groupingDefinition._sortDefinition, groupAggregator);

      sorter.Sort(nodes);

      return nodes.Map(item => (IDataSourceSlices)item);
    }

    private List<IDataSourceSlices> BuildGroupLevel(IItemsDataSourceHolder source, List<DataGroupDefinition> groups, IDataSourceSlices parent, IAggregator2 groupAggregator) {
      if (groups.Count == 0) {
        return new List<IDataSourceSlices>();
      }

      // Shift takes the first definition for this level and leaves the rest in the list for deeper
      // levels.
      var group = groups.shift();
      IGroupingKeyBuilder<ChartValue> keyBuilder = null;

      if (group.groupingDefinition is IDateGroupingDefinition dateGrouping) {
        keyBuilder = new DateGroupingKeyBuilder(dateGrouping._groupingFieldDefinition, dateGrouping._dateMode);
      } else if (group.groupingDefinition is IGroupingFieldsDefinition fieldsGrouping) {
        // One field is keyed by DateGroupingKeyBuilder with no date mode. Several fields are
        // combined into one composite key.
        if (fieldsGrouping._groupingFieldDefinitions.Count == 1) {
          keyBuilder = new DateGroupingKeyBuilder(fieldsGrouping._groupingFieldDefinitions.Get(0), null);
        } else {
          keyBuilder = new CompositeGroupingKeyBuilder(fieldsGrouping._groupingFieldDefinitions);
        }
      }

      List<IDataSourceSlices> nodes = GroupSlices(keyBuilder, parent, source, group, groupAggregator);

      // Attaching nodes to the parent's children makes deeper levels reachable from the top-level
      // list that query traverses.
      if (parent != null) {
        var children = parent._getChildren();
        nodes.forEach(child => children.Append(child));
      }

      if (groups.Count > 0) {
        foreach (var node in nodes) {
          // Each child gets its own slice of the remaining definitions, because shift inside the
          // recursion would otherwise consume levels its siblings still need.
          BuildGroupLevel(node._dataSlices as DataSlice, groups.slice(), node, groupAggregator);
        }
      }

      return nodes;
    }

    /// <summary>
    /// Aggregates are computed over the node's slice first, then select fields as sums. If a select
    /// field shares an aggregate's name, the sum overwrites the aggregate.
    /// </summary>
    private void AssignAggregates(IDataSourceSlices node, int depth) {
      foreach (var aggregateItem in aggregateList) {
        string fieldName = aggregateItem.aggregateField;
        var value = ComputeAggregate(aggregateItem, node._dataSlices as DataSlice);

        node.ValuesByName._set(fieldName, value);
      }

      foreach (var field in selectList) {
        string fieldName = field.dataFieldDefinition._getFieldName();
        var value = AggregateCalculator._defaultAggregate._aggregate(aggregator, node._dataSlices as DataSlice, field.dataFieldDefinition._getDataField(),
          Aggregate.Sum, default(int?));

        node.ValuesByName._set(fieldName, value);
      }
    }
  }
}
