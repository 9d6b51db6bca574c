/*
 * Turns the chart's value encodings into one cartesian group each, then fills each group with
 * series and XY points taken from data source queries. `_initialize` sets the order: build groups,
 * create series (`ApplyAggregation`), query and create points (`CreateCartesianPoints`), then
 * filter each group's series and copy the filtered ones into `SeriesList`. Series must exist
 * before points are made, because points are attached to series found in the group's series list.
 * The cluster/stack detail encoding, when present, decides both how many series each group gets
 * and which series each point joins.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Turn the cartesian group data defined by group definitions into series list data and points data.
	/// In this class, groups are for maniuplating a collection (list) of like named series.
	/// </summary>
	internal class CartesianSeriesBuilder2 : CartesianPlotBase2<SeriesDefinition>
	{
		public CartesianSeriesBuilder2(SeriesDefinition definition, IDataSource2 query) : base(definition, query)
		{
			;
		}
		/// <summary>
		/// Builds one group per value encoding, in encoding order, so the group list matches the
		/// order of the encodings definition.
		/// </summary>
		protected List<CartesianGroupData> CollectGroups()
		{
			var encodings = _definition._getGenericEncodingsDefinition()._getValueEncodingDefinitions();
			var groups = new List<CartesianGroupData>();
			for (var i = 0; i < encodings.Length; i++)
			{
				var encoding = encodings[i];
				// Null when the encoding does not implement IXFieldEncoding; the value axis and
				// group are still created with that null X encoding.
				var xEncoding = GetXFieldEncoding(encoding);
				var x = CreateValueAxis(xEncoding, dataSource);
				var y = CreateCategoryAxis(encoding, dataSource);

                ArrayExtensions.Append(groups, new CartesianGroupData[] { CreateGroup(x, y, xEncoding, encoding, _dataSlices) });
			}
			return groups;
		}

		/// <summary>
		/// The call order matters: CreateCartesianPoints reads the series that ApplyAggregation
		/// appends, and FilterSeriesPoints needs the points already attached.
		/// </summary>
		public override void _initialize()
		{
			var groups = CollectGroups();
			SeriesList = new List<SeriesData>();
			Groups = groups;
			ApplyAggregation(groups);
			Points = CreateCartesianPoints(groups);
			foreach (var group in groups)
			{
				// Only the filtered series of each group reach SeriesList; the unfiltered list
				// stays on the group.
				FilterSeriesPoints(group._getCartesianSeriesListData());
                ArrayExtensions.Append(SeriesList, group._getCartesianFilteredSeriesListData().ToArray());
			}
		}

		/// <summary>
		/// Creates the series for every group, either one per distinct detail value or a single
		/// undetailed series per group.
		/// </summary>
		protected void ApplyAggregation(List<CartesianGroupData> orderedGroups)
		{
            var binder = new SeriesPointBinder();
            binder.Groups = orderedGroups;
            binder.Owner = this;
            // The cluster/stack detail field; when present, every group gets one series for each
            // of its distinct values.
            binder.Encoding = _definition._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();

            if (binder.Encoding != null)
            {
                var query = dataSource._getDataSourceDefinition()._buildQuery(dataSource);

				var filterArgs = new List<FilterItem>();
				ArrayExtensions.Append(filterArgs, GetFilterDefinitions().ToArray());

                var groupArgs = new List<DataGroupDefinition>();
                // Groups the filtered data by the detail field, using that encoding's sort
                // definition, so the distinct detail keys are visited in sorted order.
                ArrayExtensions.Append(groupArgs, new DataGroupDefinition[] { new GroupingOption(new GroupingDefinition(binder.Encoding._dataFieldDefinition, binder.Encoding._sortDefinition, null, default(DateMode?)), null) });

                // Each visited grouping node calls AddPointsToSeries, which adds one series for
                // that node's key to every group.
                TreeTraversal._traverseDFS<IDataSourceSlices>(query.filter(filterArgs).groupBy(groupArgs).query().groups, new TreeNodeAction<IDataSourceSlices>(binder.AddPointsToSeries), 0);
            }
            else
            {
                foreach (var group in orderedGroups)
                {
                    // Without a detail field the series covers all of the group's data slices and
                    // carries a null detail value.
                    var seriesData = CreateSeries(group, null, group._dataSlices);
                    // A null result adds no series, so a group can end up with an empty series
                    // list.
                    if (seriesData != null)
                    {
                        ArrayExtensions.Append(group._getCartesianSeriesListData(), new SeriesData[] { seriesData });
                    }
                }
            }
        }

        /// <summary>
        /// Runs one aggregated query per group and turns each result row into an XYValuePoint,
        /// which is added to the flat result list, to the group, and to its matching series if
        /// there is one.
        /// </summary>
        protected virtual List<CartesianPointData> CreateCartesianPoints(List<CartesianGroupData> orderedGroups)
        {
            IGroupedFieldDefinition encoding =  _definition._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();

            var filterArgsForXAxisValues = new List<FilterItem>();
            var selectArgsForXAxisValues = new List<DataFieldOptionBase>();
            var aggregateArgsForXAxisValues = new List<AggregateItem>();
            IQueryBuilder query;

            var points = new List<CartesianPointData>();
            foreach (var group in orderedGroups)
            {
                var xAxis = group.GetXAxis();
                var yAxis = group.GetYAxis();

                // Maps detail keys to the series created earlier, so rows can be routed to the
                // series that shares their detail value.
                var seenSeriesData = new BucketDictionary<ChartValue, SeriesData>();
                foreach (var series in group._getCartesianSeriesListData())
                {
                    if (series._detailValue() != null)
                    {
                        seenSeriesData._set(series._detailValue()._key(), series);
                    }
                }
                
                //remap the axis values by their raw value so the points can reuse the existing dimension values
                var xAxisValues = new BucketDictionary<ChartValue, IDimensionValue>();
                // Only ordinal axes are indexed; for other scale types the map stays empty and
                // every point gets a new DataValue2 below.
                if (xAxis._getDefinition()._getDefaultScaleType() == AxisScaleType.Ordinal)
                {
                    foreach(var dimension in xAxis._dimensionValues())
                    {
                        xAxisValues._set(dimension.rawValue, dimension);
                    }
                }
                var yAxisValues = new BucketDictionary<ChartValue, IDimensionValue>();
                if (yAxis._getDefinition()._getDefaultScaleType() == AxisScaleType.Ordinal)
                {
                    foreach (var dimension in yAxis._dimensionValues())
                    {
                        yAxisValues._set(dimension.rawValue, dimension);
                    }
                }
                var definition = group._xEncodingDefinition() as IXDataFieldEncoding;
                var measureDefinition = group._yValueDefinition() as IDataFieldEncoding;

                filterArgsForXAxisValues = new List<FilterItem>();
                selectArgsForXAxisValues = new List<DataFieldOptionBase>();
                aggregateArgsForXAxisValues = new List<AggregateItem>();
                query = dataSource._getDataSourceDefinition()._buildQuery(dataSource);

                // Groups whose X encoding or measure is not a data field encoding produce no
                // points at all.
                if (definition == null || measureDefinition == null)
                {
                    continue;
                }

                // The query selects the X field, the measure and, when present, the detail field,
                // so each row is one distinct combination of those values.
                ArrayExtensions.Append(selectArgsForXAxisValues, new DataFieldOptionBase[] { new DataFieldOption(definition._getXDataFieldDefinition()) });
                ArrayExtensions.Append(selectArgsForXAxisValues, new DataFieldOptionBase[] { new DataFieldOption(measureDefinition._getDataFieldDefinition()) });
                if(encoding != null)
                {
                    ArrayExtensions.Append(selectArgsForXAxisValues, new DataFieldOptionBase[] { new DataFieldOption(encoding._dataFieldDefinition) });
                }

                // A null-exclusion flag on the X or the measure encoding adds a value filter on
                // that field.
                if (definition._excludeNulls)
                {
                    ArrayExtensions.Append(filterArgsForXAxisValues, new FilterItem[] { new DataFilterDefinition(NamedFilter._valueFilter, new List<IDataFieldDefinition> { definition._getXDataFieldDefinition() }) });
                }
                if (measureDefinition._excludeNulls)
                {
                    ArrayExtensions.Append(filterArgsForXAxisValues, new FilterItem[] { new DataFilterDefinition(NamedFilter._valueFilter, new List<IDataFieldDefinition> { measureDefinition._getDataFieldDefinition() }) });
                }

                if(measureDefinition._filterDefinition != null)
                {
                    ArrayExtensions.Append(filterArgsForXAxisValues, new FilterItem[] { new DataFilterDefinition(measureDefinition._filterDefinition, new List<IDataFieldDefinition> { }) });
                }
                // The measure is summed per row, and the alias joins the aggregate's name, a
                // resource separator and the measure's field name.
                ArrayExtensions.Append(aggregateArgsForXAxisValues, new AggregateItem[] { new AggregateFieldDefinition(measureDefinition._getDataFieldDefinition(), Aggregate.Sum, OptionEnumConverters._toStringFromAggregate(Aggregate.Sum) + ResourceStrings.LookupString("", 60717) + measureDefinition._getDataFieldDefinition()._getFieldName()) });

                ArrayExtensions.Append(filterArgsForXAxisValues, GetFilterDefinitions().ToArray());
                ArrayExtensions.Append(aggregateArgsForXAxisValues, GetTextAggregates().ToArray());
                ArrayExtensions.Append(aggregateArgsForXAxisValues, GetExtendAggregates().ToArray());
                ArrayExtensions.Append(aggregateArgsForXAxisValues, GetEncodingAggregates().ToArray());
                ArrayExtensions.Append(aggregateArgsForXAxisValues, GetTooltipAggregates().ToArray());

				foreach (var xAxisValue in query.filter(filterArgsForXAxisValues).select(selectArgsForXAxisValues).aggregate(aggregateArgsForXAxisValues).query().items)
				{
                    // Rows with no backing data slices are skipped and create no point.
                    if (xAxisValue._dataSlices._getLength() <= 0)
                    {
                        //No records found, which might be a correct scenario, so just skip the point
                        continue;
                    }
												
					var xRawValue = xAxisValue.ValuesByName._get(definition._getXDataFieldDefinition()._getFieldName());
					// Reuses the axis's existing dimension value with the same raw value, so equal
					// categories share one object; otherwise a new value is wrapped.
					var xValue = xAxisValues._get(xRawValue);
					if(xValue == null)
					{
						xValue = new DataValue2(xRawValue, null, null);
					}

					var yRawValue = xAxisValue.ValuesByName._get(measureDefinition._getDataFieldDefinition()._getFieldName());
					var yValue = yAxisValues._get(yRawValue);
					if (yValue == null)
					{
						yValue = new DataValue2(yRawValue, null, null);
					}

					IGroupingKeyDefinition detailValue = null;
					// Without a detail field every point goes to the group's first series.
					var series = ArrayExtensions.Get(group._getCartesianSeriesListData(), 0);
					if (encoding != null)
					{
						detailValue = new DetailValue(encoding, xAxisValue.ValuesByName._get(encoding._dataFieldDefinition._getFieldName()));
						// With a detail field the series is found by key; a key with no series
						// created earlier gives null.
						series = seenSeriesData._get(detailValue._key());
					}

					var point = new XYValuePoint(group, xAxisValue._dataSlices, xValue, yValue, detailValue, BuildExtendMap(xAxisValue.ValuesByName), xAxisValue.ValuesByName);

					// When no series matches, the point is still kept in the group and in the
					// returned list, just not in any series.
					if (series != null)
					{
						ArrayExtensions.Append(series._getCartesianPointsData(), new CartesianPointData[] { point });
					}

					ArrayExtensions.Append(points, new CartesianPointData[] { point });
					ArrayExtensions.Append(group._getCartesianPointsData(), new CartesianPointData[] { point });
				}
            }

            return points;
        }

        /// <summary>
        /// Returns the X field definition for encodings that carry one, else null.
        /// </summary>
        protected IXDataFieldEncoding GetXFieldEncoding(IFilterableEncoding encoding)
        {
            if (encoding is IXFieldEncoding)
            {
	            return ((IXFieldEncoding)encoding)._getXFieldEncodingDefinition();
            }
            return null;
        }

        /// <summary>
        /// Holds the groups, builder and detail encoding that the traversal callback needs, since
        /// the tree callback receives only a node and depth.
        /// </summary>
        private sealed class SeriesPointBinder
        {
            public List<CartesianGroupData> Groups;
            public CartesianSeriesBuilder2 Owner;
            public IGroupedFieldDefinition Encoding;

            /// <summary>
            /// The depth argument is not used; every visited node adds one series per group, keyed
            /// by that node's key and limited to its data slices.
            /// </summary>
            internal void AddPointsToSeries(IDataSourceSlices q, int depth)
            {
                foreach (var group in Groups)
                {
                    var pointDataItem = Owner.CreateSeries(group, new DetailValue(Encoding, q.Key), q._dataSlices);
                    ArrayExtensions.Append(group._getCartesianSeriesListData(), new SeriesData[] { pointDataItem });
                }
            }
        }
    }
}
