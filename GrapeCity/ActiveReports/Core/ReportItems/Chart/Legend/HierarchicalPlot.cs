/*
 * Turns chart encoding options into a hierarchical series definition and builds a tree of plot
 * nodes from grouped, aggregated query results. EncodingsBuilder fills an EncodingsData context
 * with detail, value and color encodings, and PlotDefinitionBase3 wraps the result into a
 * HierarchicalSeriesDefinition. When data is requested, HierarchicalPlot queries the source with
 * one synthetic root grouping followed by one grouping per detail field, then mirrors the returned
 * slices as a RootPlotNode with nested ChildPlotNode children. Nodes share PlotNodeBase logic for
 * numeric values, cached subtotals and paths. HierarchicalPlotOptions supplies the default legend
 * symbol view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Encoding builder for hierarchical plots: it fills detail, value and color encodings, and
    /// returns null for shape, size, background color and lightness, so those channels produce no
    /// legend definition here.
    /// </summary>
    internal class EncodingsBuilder : EncodingDefinitionsBuilder<HierarchicalEncodingDefinition, IHierarchicalEncodingsData>
    {
        /// <summary>
        /// Detail and value lists are stored on the context before the base call, so they are in
        /// place when the base class fills the remaining encodings and builds the definition. A
        /// null values list becomes an empty list rather than null.
        /// </summary>
        protected override void AssignEncodingDefinitions(IPlotDefinition plot, EncodingOptions options, IHierarchicalEncodingsData context)
        {
            // Each detail item is mapped through the factory, which forwards to
            // CreateDetailEncoding and then BuildDetailEncoding, giving one multi-field sort
            // definition per detail entry.
            context._detailEncodingDefinitions = this.MapItemsToDefinitions<IGroupSort, IMultiFieldSortDefinition>(options.details, context, new EncodingFactory<IGroupSort, IHierarchicalEncodingsData, IMultiFieldSortDefinition>(CreateDetailEncoding));
            context._valueEncodingDefinitions = options.values != null ? BuildValueEncodings(plot, options.values, context) : new System.Collections.Generic.List<IValueFieldEncoding>();
            base.AssignEncodingDefinitions(plot, options, context);
        }

        /// <summary>
        /// Each build gets a fresh EncodingsData whose detail and value lists start empty.
        /// </summary>
        protected override IHierarchicalEncodingsData CreateContext(IPlotDefinition plot)
        {
            return new EncodingsData(plot);
        }

        /// <summary>
        /// Gathers every encoding stored on the context, in the fixed argument order of the
        /// HierarchicalSeriesDefinition constructor.
        /// </summary>
        protected override HierarchicalEncodingDefinition BuildEncodingsDefinitionFromContext(IHierarchicalEncodingsData context)
        {
            return new HierarchicalSeriesDefinition(context._plotDefinition, context._detailEncodingDefinitions, context._valueEncodingDefinitions, context._colorEncodingDefinition, context._shapeEncodingDefinition, context._sizeEncodingDefinition, context._backgroundColorEncodingDefinition, context._lightnessEncodingDefinition, context._textEncodingDefinitions, context._tooltipEncodingDefinitions, context._extendEncodingDefinitions, context._filterEncodingDefinition);
        }

        /// <summary>
        /// Only the first axis in the list is used; any later entries are ignored. A null or empty
        /// list, a null first entry, or a first entry that yields no encoding all give an empty
        /// list, never null.
        /// </summary>
        protected System.Collections.Generic.List<IValueFieldEncoding> BuildValueEncodings(IPlotDefinition plot, System.Collections.Generic.List<ChartAxis2> values, IHierarchicalEncodingsData context)
        {
            System.Collections.Generic.List<IValueFieldEncoding> encodings = new System.Collections.Generic.List<IValueFieldEncoding>();
            if (values != null && values.Count > 0)
            {
                if (ArrayExtensions.Get<ChartAxis2>(values, 0) != null)
                {
                    IValueFieldEncoding encoding = BuildValueEncoding(ArrayExtensions.Get<ChartAxis2>(values, 0), context);
                    if (encoding != null)
                        ArrayExtensions.Append<IValueFieldEncoding>(encodings, new IValueFieldEncoding[] { encoding });
                }
            }

            return encodings;
        }

        /// <summary>
        /// Builds the value field definition from the context's data schema, passing aggregate enum
        /// value 1 and false to BuildColorSortedFieldDefinition.
        /// </summary>
        protected IValueFieldEncoding BuildValueEncoding(ChartAxis2 value, IHierarchicalEncodingsData context)
        {
            return BuildColorSortedFieldDefinition(value, context._dataSchema, new System.Nullable<GrapeCity.DataVisualization.Options.Aggregate>((GrapeCity.DataVisualization.Options.Aggregate)1), false);
        }

        protected IMultiFieldSortDefinition BuildDetailEncoding(IGroupSort detail, IHierarchicalEncodingsData context)
        {
            return BuildGroupPairDefinition(detail, context._dataSchema);
        }

        /// <summary>
        /// When a color group resolves to at least one hierarchical field, a field legend over
        /// those fields is returned. A null group or a group with no fields still returns a field
        /// legend, one whose encoding carries a null field list, so callers always get a non-null
        /// legend from this method.
        /// </summary>
        protected override ILegendDefinition2 CreateColorEncodingDefinition(IRangeGroup color, IHierarchicalEncodingsData context)
        {
            if (color != null)
            {
                HierarchicalLegendEncoding legendData = BuildHierarchyLegendData(color, context._dataSchema);
                if (legendData != null)
                    return CreateLegend(context._plotDefinition, legendData);
            }

            return new FieldLegend(context._plotDefinition, default(GrapeCity.DataVisualization.Options.LegendType), new DataFieldsEncoding(null));
        }

        protected override ILegendDefinition2 CreateShapeEncodingDefinition(IAggregateOptions shape, IHierarchicalEncodingsData context)
        {
            return null;
        }

        protected override ILegendDefinition2 CreateSizeEncodingDefinition(ICategoryAggregate size, IHierarchicalEncodingsData context)
        {
            return null;
        }

        protected override ILegendDefinition2 CreateBackgroundColorEncodingDefinition(IAggregateSort backgroundColor, IHierarchicalEncodingsData context)
        {
            return null;
        }

        protected override ILegendDefinition2 CreateLightnessEncodingDefinition(LightnessEncoding lightness, IHierarchicalEncodingsData context)
        {
            return null;
        }

        /// <summary>
        /// Returns null when the factory yields no field definitions; CreateColorEncodingDefinition
        /// relies on that null to fall back to its empty legend.
        /// </summary>
        protected HierarchicalLegendEncoding BuildHierarchyLegendData(IRangeGroup group, IDataSchema schema)
        {
            System.Collections.Generic.List<IDataFieldDefinition> fields = DataFieldDefinitionFactory._buildHierarchicalDataFieldDefinitions(group.@field, group.label, schema, false);
            if (fields.Count > 0)
                return new DataFieldsEncoding(fields);
            return null;
        }

        /// <summary>
        /// Uses the default legend type value for every hierarchical legend.
        /// </summary>
        protected IFieldLegend CreateLegend(IPlotDefinition plot, HierarchicalLegendEncoding legendData)
        {
            return new FieldLegend(plot, default(GrapeCity.DataVisualization.Options.LegendType), legendData);
        }

        public EncodingsBuilder() : base()
        {
        }

        /// <summary>
        /// Adapter matching the EncodingFactory delegate signature used by MapItemsToDefinitions.
        /// </summary>
        private IMultiFieldSortDefinition CreateDetailEncoding(IGroupSort detail, IHierarchicalEncodingsData context) => BuildDetailEncoding(detail, context);
    }

    /// <summary>
    /// Mutable context that carries the detail and value encoding lists between EncodingsBuilder
    /// steps, on top of the encodings stored by the series base class.
    /// </summary>
    internal class EncodingsData : ChartSeriesBase2, IHierarchicalEncodingsData, IEncodingSet
    {
        private System.Collections.Generic.List<IValueFieldEncoding> valueEncodingDefinitions;
        private System.Collections.Generic.List<IMultiFieldSortDefinition> detailEncodingDefinitions;

        public System.Collections.Generic.List<IMultiFieldSortDefinition> _detailEncodingDefinitions
        {
            get => detailEncodingDefinitions;
            set => detailEncodingDefinitions = value;
        }

        public System.Collections.Generic.List<IValueFieldEncoding> _valueEncodingDefinitions
        {
            get => valueEncodingDefinitions;
            set => valueEncodingDefinitions = value;
        }

        /// <summary>
        /// Both lists start empty so a context that is never assigned still hands non-null lists to
        /// the series definition.
        /// </summary>
        public EncodingsData(IPlotDefinition plot) : base(plot)
        {
            _detailEncodingDefinitions = new System.Collections.Generic.List<IMultiFieldSortDefinition>();
            _valueEncodingDefinitions = new System.Collections.Generic.List<IValueFieldEncoding>();
        }
    }

    /// <summary>
    /// Base for hierarchical plot definitions: it creates the encodings definition from options (or
    /// an empty default) and produces a HierarchicalPlot as the plot's data.
    /// </summary>
    internal abstract class PlotDefinitionBase3<TPlotArea> : PlotDefinitionBase2<TPlotArea, HierarchicalEncodingDefinition>, IPlotElement where TPlotArea : IPlotAreaDefinition
    {
        public override string _getDataModelType() => ResourceStrings.LookupString("", 62304);

        /// <summary>
        /// The plot is constructed first and then _initialize is called, so anything the
        /// constructor builds, such as the root node and its sorted children, exists before
        /// initialization runs.
        /// </summary>
        protected override IPlotData CreateDataCore(IDataSource2 source)
        {
            HierarchicalPlot plot = new HierarchicalPlot(this, source);
            plot._initialize();
            return plot;
        }

        /// <summary>
        /// Empty default: no detail or value encodings, null legend and filter slots, and empty
        /// text, tooltip and extend lists, matching the argument order used by EncodingsBuilder.
        /// </summary>
        protected override HierarchicalEncodingDefinition CreateDefaultEncodingsDefinition()
        {
            return new HierarchicalSeriesDefinition(this, new System.Collections.Generic.List<IMultiFieldSortDefinition>(), new System.Collections.Generic.List<IValueFieldEncoding>(), null, null, null, null, null, new System.Collections.Generic.List<IAliasedFieldDefinition>(), new System.Collections.Generic.List<IAliasedFieldDefinition>(), new System.Collections.Generic.List<IAliasedFieldDefinition>(), null);
        }

        /// <summary>
        /// A new builder is created per call, so no encoding state carries over between
        /// definitions.
        /// </summary>
        protected override HierarchicalEncodingDefinition CreateEncodingsDefinition(EncodingOptions options)
        {
            return new EncodingsBuilder()._buildEncodingsDefinition(this, options);
        }
    }

    /// <summary>
    /// Plot data for hierarchical charts: it builds the node tree once in the constructor and
    /// exposes its root through _getRootPointData.
    /// </summary>
    internal class HierarchicalPlot : EncodedChartBase<IPlotElement>, PlotContext3
    {
        /// <summary>
        /// Null when there is no value encoding, no detail fields, or the query does not return
        /// exactly one top-level group.
        /// </summary>
        private readonly RootPointData rootPointData;

        public RootPointData _getRootPointData()
        {
            return rootPointData;
        }

        /// <summary>
        /// After the tree is built, when the detail encoding has neither a group sort nor a slice
        /// sort, every node's children are reordered by descending value in a depth-first pass.
        /// Missing values count as 0, so with child values 2, null and 7 the order becomes 7, 2,
        /// null.
        /// </summary>
        public HierarchicalPlot(IPlotElement definition, IDataSource2 source) : base(definition, source)
        {
            rootPointData = BuildRootPointData(source);
            IMultiFieldSortDefinition detailEncoding = _definition._getGenericEncodingsDefinition()._getHierarchicalFieldsDetailEncodingDefinition();
            if (rootPointData != null)
            {
                if (detailEncoding != null)
                {
                    if (detailEncoding._sortDefinition == null)
                    {
                        if (detailEncoding._dataSliceSortDefinition == null)
                        {
                            TreeTraversal._traverseDFS<IHierarchicalPointData>(new System.Collections.Generic.List<IHierarchicalPointData>() { (IHierarchicalPointData)rootPointData }, (node, depth) =>
                            {
                                System.Collections.Generic.List<IHierarchicalPointData> children = node._getChildren();
                                // The comparer returns second minus first, which puts larger
                                // values first. Both operands are given 0 when missing, so the
                                // difference is always computed before being returned.
                                ArrayExtensions.SortWith<IHierarchicalPointData>(children, (first, second) =>
                                {
                                    System.Nullable<double> secondValue = second._value();
                                    System.Nullable<double> firstValue = first._value();
                                    if (!secondValue.HasValue)
                                        secondValue = 0d;
                                    if (!firstValue.HasValue)
                                        firstValue = 0d;
                                    double? difference;
                                    if (secondValue.HasValue && firstValue.HasValue)
                                        difference = secondValue.GetValueOrDefault() - firstValue.GetValueOrDefault();
                                    else
                                        difference = null;
                                    return (double)difference.Value;
                                });
                            }, 0);
                        }
                    }
                }
            }
        }

        public IPlotElement _getHierarchicalPlotDefinition()
        {
            return _definition;
        }

        /// <summary>
        /// Builds the grouped query and turns its result into the node tree. Groupings are one
        /// synthetic root field followed by each detail field in order, so the single top-level
        /// group becomes the root and each deeper grouping level becomes one level of children.
        /// </summary>
        protected RootPointData BuildRootPointData(IDataSource2 source)
        {
            RootPointData root = null;
            IValueFieldEncoding valueEncoding = _definition._getGenericEncodingsDefinition()._getAggregateValueEncodingDefinition();
            if (valueEncoding == null)
                return null;
            // The formatter is created before the tree is built and is shared by every child
            // node's naming callback.
            IValueFormatter formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, pluginCollection);
            IMultiFieldSortDefinition detailEncoding = _definition._getGenericEncodingsDefinition()._getHierarchicalFieldsDetailEncodingDefinition();
            if (detailEncoding != null && detailEncoding._dataFieldDefinitions.Count > 0)
            {
                System.Collections.Generic.List<IDataFieldDefinition> dataFields = detailEncoding._dataFieldDefinitions;
                IQueryBuilder query = source._getDataSourceDefinition()._buildQuery(source);

                System.Collections.Generic.List<SliceSort> sorts = new System.Collections.Generic.List<SliceSort>();
                // Only the first detail field receives the slice sort definition; per-level
                // ordering comes from the group sort attached to each grouping below.
                ArrayExtensions.Append<SliceSort>(sorts, new SliceSort[] { new SortingOption(detailEncoding._dataSliceSortDefinition, ArrayExtensions.Get<IDataFieldDefinition>(dataFields, 0)) });

                System.Collections.Generic.List<DataGroupDefinition> groups = new System.Collections.Generic.List<DataGroupDefinition>();
                // The synthetic root field needs a name that no schema field already uses. If the
                // base name and the base name plus "1" both exist, the loop settles on the base
                // name plus "2".
                string rootFieldName = ResourceStrings.LookupString("", 62279);
                ScalarDataField rootField = new ScalarDataField(rootFieldName, null);
                double suffix = 0d;
                while (source._schema._getDataField(rootField._name) != null)
                {
                    suffix += 1d;
                    rootField = new ScalarDataField(rootFieldName + suffix.ToString(), null);
                }

                IDataFieldDefinition rootFieldDefinition = new BoundDataField<CalculatedDataField>(rootField, null, null);
                ArrayExtensions.Append<DataGroupDefinition>(groups, new DataGroupDefinition[] { new GroupingOption(new GroupingDefinition(rootFieldDefinition, null, null, default(System.Nullable<GrapeCity.DataVisualization.Options.DateMode>)), null) });
                // Every detail grouping shares the same group sort definition from the detail
                // encoding.
                foreach (IDataFieldDefinition dataField in dataFields)
                {
                    ArrayExtensions.Append<DataGroupDefinition>(groups, new DataGroupDefinition[] { new GroupingOption(new GroupingDefinition(dataField, detailEncoding._sortDefinition, null, default(System.Nullable<GrapeCity.DataVisualization.Options.DateMode>)), null) });
                }

                IDataFieldDefinition valueField = valueEncoding._fieldDefinition;
                System.Collections.Generic.List<AggregateItem> aggregates = new System.Collections.Generic.List<AggregateItem>();
                // A missing aggregate falls back to the enum's default value, and the label
                // combines the aggregate name, a separator and the field name. That same label is
                // later used to read each slice's value out of ValuesByName, so both uses must
                // stay in step.
                System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate = valueEncoding._aggregate;
                if (!aggregate.HasValue)
                    aggregate = default(GrapeCity.DataVisualization.Options.Aggregate);
                string label = OptionEnumConverters._toStringFromAggregate(aggregate.Value) + ResourceStrings.LookupString("", 60226) + valueField._getFieldName();

                // The value aggregate comes first, then per-detail-field aggregates, and then the
                // encoding, text, tooltip and extend aggregates, all computed in the same query.
                ArrayExtensions.Append<AggregateItem>(aggregates, new AggregateItem[] { new AggregateFieldDefinition(valueField, aggregate.Value, label) });
                ArrayExtensions.Append<AggregateItem>(aggregates, ArrayExtensions.toArray<AggregateItem>(BuildAggregates(dataFields)));
                ArrayExtensions.Append<AggregateItem>(aggregates, ArrayExtensions.toArray<AggregateItem>(GetEncodingAggregates()));
                ArrayExtensions.Append<AggregateItem>(aggregates, ArrayExtensions.toArray<AggregateItem>(GetTextAggregates()));
                ArrayExtensions.Append<AggregateItem>(aggregates, ArrayExtensions.toArray<AggregateItem>(GetTooltipAggregates()));
                ArrayExtensions.Append<AggregateItem>(aggregates, ArrayExtensions.toArray<AggregateItem>(GetExtendAggregates()));

                System.Collections.Generic.List<FilterItem> filters = new System.Collections.Generic.List<FilterItem>();
                ArrayExtensions.Append<FilterItem>(filters, ArrayExtensions.toArray<FilterItem>(GetFilterDefinitions()));

                QueryPlan plan = query.filter(filters).orderBy(sorts).groupBy(groups).aggregate(aggregates).query();
                // The tree is built only when exactly one top-level group comes back, which is the
                // synthetic root grouping; any other count leaves root null.
                if (plan.groups.Count == 1)
                {
                    IDataSourceSlices rootSlices = ArrayExtensions.Get<IDataSourceSlices>(plan.groups, 0);
                    // The root gets an empty name, no parent and no key, and its value is read
                    // from the top-level slice under the value aggregate label.
                    root = new RootPlotNode(this, "", null, valueEncoding, source._buildDataSlices(default(System.Nullable<int>), default(System.Nullable<int>)), null, rootSlices.ValuesByName._get(label), BuildExtendMap(rootSlices.ValuesByName), rootSlices.ValuesByName);
                    TreeTraversal._traverseGrouping<IHierarchicalPointData, IDataSourceSlices>(rootSlices._getChildren(), root, 0, (parent, slice, depth) =>
                    {
                        // A null parent creates no node, and the returned null becomes the parent
                        // for that slice's descendants.
                        if (parent == null)
                            return null;
                        string name;
                        // Without a formatter the name is the key's string, or a resource
                        // placeholder for a null key. With a formatter, the detail field at the
                        // current depth supplies the format, so depth 0 must match the first
                        // detail field.
                        if (formatter == null)
                        {
                            name = slice.Key == null ? ResourceStrings.LookupString("", 58023) : slice.Key.toString();
                        }
                        else
                        {
                            string format = ArrayExtensions.Get<IDataFieldDefinition>(dataFields, depth)._format;
                            name = formatter.format(format, slice.Key, null);
                        }

                        // Each new node is appended to its parent's child list here and returned,
                        // so the traversal uses it as the parent for the next grouping level.
                        ChildPlotNode node = new ChildPlotNode(name, parent, valueEncoding, slice._dataSlices, slice.Key, slice.ValuesByName._get(label), BuildExtendMap(slice.ValuesByName), slice.ValuesByName);
                        ArrayExtensions.Append<IHierarchicalPointData>(parent._getChildren(), new IHierarchicalPointData[] { node });
                        return node;
                    });
                }
            }

            return root;
        }

        /// <summary>
        /// Adds one default-aggregate column per detail field, labelled as aggregate name,
        /// separator and field name, so every level's slices carry values for each detail field.
        /// </summary>
        protected System.Collections.Generic.List<AggregateItem> BuildAggregates(System.Collections.Generic.List<IDataFieldDefinition> dataFields)
        {
            System.Collections.Generic.List<AggregateItem> aggregates = new System.Collections.Generic.List<AggregateItem>();
            foreach (IDataFieldDefinition dataField in dataFields)
            {
                GrapeCity.DataVisualization.Options.Aggregate aggregate = default(GrapeCity.DataVisualization.Options.Aggregate);
                string label = OptionEnumConverters._toStringFromAggregate(aggregate) + ResourceStrings.LookupString("", 59813) + dataField._getFieldName();
                ArrayExtensions.Append<AggregateItem>(aggregates, new AggregateItem[] { new AggregateFieldDefinition(dataField, aggregate, label) });
            }

            return aggregates;
        }
    }

    /// <summary>
    /// Common node for the hierarchy: it stores its name, key, parent and child list, and converts
    /// the slice's value into a nullable number.
    /// </summary>
    internal abstract class PlotNodeBase : DataPointBase, IHierarchicalPointData
    {
        /// <summary>
        /// Cached subtotal; null until first computed. A null result is recomputed on each call.
        /// </summary>
        private System.Nullable<double> summaryValue;
        private ChartValue key;
        private System.Nullable<double> value;
        private readonly IValueFieldEncoding valueEncoding;
        private readonly string name;
        private readonly System.Collections.Generic.List<IHierarchicalPointData> children;
        private readonly IHierarchicalPointData parent;

        public ChartValue Key
        {
            get => key;
            private set => key = value;
        }

        public abstract System.Collections.Generic.List<string> GetPath();

        public abstract string _valueDefinition();

        public abstract int _depth();

        public abstract RootPointData GetRoot();

        public System.Collections.Generic.List<IHierarchicalPointData> _getChildren()
        {
            return children;
        }

        public IHierarchicalPointData _getParent()
        {
            return parent;
        }

        /// <summary>
        /// valueEncoding must be assigned before StoreItemValue runs, because that method reads it
        /// to decide whether the value is written into the item dictionary.
        /// </summary>
        public PlotNodeBase(string name, IHierarchicalPointData parent, IValueFieldEncoding valueEncoding, IDataSlice dataSlices, ChartValue key, ChartValue value, System.Collections.Generic.Dictionary<string, ChartValue> items, BucketDictionary<string, ChartValue> extendMap) : base(dataSlices, items, extendMap)
        {
            this.name = name;
            this.parent = parent;
            children = new System.Collections.Generic.List<IHierarchicalPointData>();
            this.valueEncoding = valueEncoding;
            Key = key;
            this.value = StoreItemValue(value);
            summaryValue = null;
        }

        public string GetName()
        {
            return name;
        }

        public System.Nullable<double> _value()
        {
            return value;
        }

        /// <summary>
        /// A leaf returns its own value. An inner node sums its children's subtotals recursively
        /// and skips any child whose subtotal is null, so children with 3, null and 5 give 8. The
        /// sum is cached once non-null, so children added after the first call are not reflected.
        /// </summary>
        public System.Nullable<double> _getSummaryValue()
        {
            if (!summaryValue.HasValue)
            {
                System.Collections.Generic.List<IHierarchicalPointData> nodes = _getChildren();
                if (nodes.Count > 0)
                {
                    summaryValue = 0d;
                    foreach (IHierarchicalPointData child in nodes)
                    {
                        System.Nullable<double> childSummary = child._getSummaryValue();
                        if (childSummary.HasValue)
                        {
                            System.Nullable<double> current = summaryValue;
                            double? total;
                            if (current.HasValue && childSummary.HasValue)
                                total = current.GetValueOrDefault() + childSummary.GetValueOrDefault();
                            else
                                total = null;
                            summaryValue = total;
                        }
                    }
                }
                else
                {
                    summaryValue = _value();
                }
            }

            return summaryValue;
        }

        /// <summary>
        /// Writes the raw value into the node's item dictionary under the value field's name, so
        /// consumers reading items by field name see it, then returns the numeric form.
        /// </summary>
        private System.Nullable<double> StoreItemValue(ChartValue itemValue)
        {
            if (valueEncoding != null)
            {
                System.Collections.Generic.Dictionary<string, ChartValue> items = GetItems();
                string fieldName = valueEncoding._fieldDefinition._getFieldName();
                DictionaryExtensions.set<string, ChartValue>(items, fieldName, itemValue);
            }

            return ToNumericValue(itemValue);
        }

        /// <summary>
        /// Empty values become null, dates become their valueOf number, and special values become 1
        /// or 0 by their boolean reading. Marker values that are NaN or negative become null, while
        /// a non-negative marker falls through to the plain numeric cast like every other value.
        /// </summary>
        private System.Nullable<double> ToNumericValue(ChartValue itemValue)
        {
            if (ValueConverter2.IsEmptyType(itemValue))
            {
                return null;
            }

            if (ValueConverter2.IsDateValue(itemValue))
            {
                return ((ScriptDate)itemValue).valueOf();
            }

            if (ValueConverter2.IsSpecialType(itemValue))
            {
                return ValueConverter2.ToBool(itemValue) ? 1d : 0d;
            }

            if (ValueConverter2.IsMarkerType(itemValue))
            {
                double number = ValueConverter2.ToNumber(itemValue);
                if (NumberUtil.isNaN(number))
                {
                    return null;
                }

                if (number < 0d)
                {
                    return null;
                }
            }

            return (System.Nullable<double>)itemValue;
        }
    }

    /// <summary>
    /// Non-root node whose path, depth and root are all derived by walking up through its parent
    /// chain.
    /// </summary>
    internal class ChildPlotNode : PlotNodeBase, IChildPointData
    {
        /// <summary>
        /// Cached path, built on first GetPath call.
        /// </summary>
        private System.Collections.Generic.List<string> path;

        /// <summary>
        /// The path is the parent's path plus this node's key text, with a resource placeholder for
        /// a null key. Keys "A" then "B" below the root give ["A", "B"], since the root contributes
        /// an empty path.
        /// </summary>
        public override System.Collections.Generic.List<string> GetPath()
        {
            if (path == null)
            {
                System.Collections.Generic.List<string> result = new System.Collections.Generic.List<string>();
                ArrayExtensions.Append<string>(result, ArrayExtensions.toArray<string>(_getParent().GetPath()));
                ArrayExtensions.Append<string>(result, new string[]{
                    Key == null ? ResourceStrings.LookupString("", 60313) : Key.toString()
                });
                path = result;
            }

            return path;
        }

        /// <summary>
        /// Resolves the value encoding identifier by going up to the root and through the plot's
        /// encodings definition.
        /// </summary>
        public override string _valueDefinition()
        {
            return GetRoot().GetPlot()._getHierarchicalPlotDefinition()._getGenericEncodingsDefinition()._getAggregateValueEncodingDefinition()._getIdentifier();
        }

        /// <summary>
        /// Counts levels up to the root, which reports 0, so a grandchild of the root returns 2.
        /// </summary>
        public override int _depth()
        {
            return _getParent()._depth() + 1;
        }

        /// <summary>
        /// Recurses through ChildPlotNode parents until it reaches a RootPlotNode. A parent of any
        /// other type ends the walk with null.
        /// </summary>
        public override RootPointData GetRoot()
        {
            IHierarchicalPointData parentNode = _getParent();
            if (parentNode is ChildPlotNode)
                return ((ChildPlotNode)parentNode).GetRoot();
            else if (parentNode is RootPlotNode)
                return (RootPlotNode)parentNode;
            return null;
        }

        public ChildPlotNode(string name, IHierarchicalPointData parent, IValueFieldEncoding valueEncoding, IDataSlice dataSlices, ChartValue key, ChartValue value, System.Collections.Generic.Dictionary<string, ChartValue> items, BucketDictionary<string, ChartValue> extendMap) : base(name, parent, valueEncoding, dataSlices, key, value, items, extendMap)
        {
        }
    }

    /// <summary>
    /// Top of the tree: its path is empty, its depth is 0, it is its own root, and it holds the
    /// plot context that children reach through GetRoot.
    /// </summary>
    internal class RootPlotNode : PlotNodeBase, RootPointData
    {
        private readonly PlotContext3 plot;

        public override System.Collections.Generic.List<string> GetPath()
        {
            return new System.Collections.Generic.List<string>();
        }

        public override string _valueDefinition()
        {
            return GetPlot()._getHierarchicalPlotDefinition()._getGenericEncodingsDefinition()._getAggregateValueEncodingDefinition()._getIdentifier();
        }

        public override int _depth()
        {
            return 0;
        }

        public override RootPointData GetRoot()
        {
            return this;
        }

        public PlotContext3 GetPlot()
        {
            return plot;
        }

        public RootPlotNode(PlotContext3 plot, string name, IHierarchicalPointData parent, IValueFieldEncoding valueEncoding, IDataSlice dataSlices, ChartValue key, ChartValue value, System.Collections.Generic.Dictionary<string, ChartValue> items, BucketDictionary<string, ChartValue> extendMap) : base(name, parent, valueEncoding, dataSlices, key, value, items, extendMap)
        {
            this.plot = plot;
        }
    }

    /// <summary>
    /// Legend symbol builder for hierarchical plots whose default symbol view passes null for both
    /// optional arguments.
    /// </summary>
    internal class HierarchicalPlotOptions : LegendSymbolViewBuilder2
    {
        protected override ILegendSymbolView CreateDefaultSymbolView(ILegendItemView itemView, IPlotDefinition plot)
        {
            return new DefaultLegendSymbolView(itemView, null, null);
        }

        /// <summary>
        /// The two flags default to false and true and are passed to the base builder unchanged.
        /// </summary>
        public HierarchicalPlotOptions(bool primaryFlag = false, bool secondaryFlag = true) : base(primaryFlag, secondaryFlag)
        {
        }
    }
}
