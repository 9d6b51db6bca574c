/*
 * Builds the legend and field encoding definitions for one chart plot from its encoding options.
 * The public entry point asks a subclass for a context object of type T1, fills that context's
 * encoding slots one channel at a time, then asks the subclass to wrap the filled context into a
 * result of type T0. Each single-value channel first asks the plugin-aware legend registry for a
 * definition and, if that fails, tries its default source builders in a fixed order, turning the
 * first non-null source into a legend item. List channels (text, tooltip, extend) go through a
 * mapper that skips null inputs and null results. The remaining helpers decode field expressions
 * against the context's data schema and attach sort, filter and aggregate settings.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Abstract template for encoding builders: subclasses supply how the context (T1) is created
    /// and how it becomes the final collection (T0), and may override the virtual per-channel
    /// creators. Every creator reads the plot definition and data schema from the context, so the
    /// context must carry both before any creator runs.
    /// </summary>
    internal abstract class EncodingDefinitionsBuilder<T0, T1>
        where T0 : IEncodingCollection
        where T1 : IEncodingSet
    {
        /// <summary>
        /// Called once per build, before any channel is resolved; the returned context must already
        /// expose _plotDefinition and _dataSchema, because every creator below reads them.
        /// </summary>
        protected abstract T1 CreateContext(IPlotDefinition p0);

        /// <summary>
        /// Called after every encoding slot on the context has been assigned, with the same context
        /// instance that CreateContext returned.
        /// </summary>
        protected abstract T0 CreateEncodingCollection(T1 p0);

        /// <summary>
        /// The three steps must run in this order: create the context, fill its slots, then wrap
        /// it. A fresh context is created on every call, so nothing is shared between builds.
        /// </summary>
        public T0 _buildEncodingsDefinition(
            IPlotDefinition container,
            EncodingOptions style)
        {
            T1 stateResult = CreateContext(container);
            AssignEncodingDefinitions(container, style, stateResult);
            return CreateEncodingCollection(stateResult);
        }

        /// <summary>
        /// Builds appearance's separate encodings.
        /// </summary>
        protected virtual void AssignEncodingDefinitions(
            IPlotDefinition source,
            EncodingOptions style,
            T1 output)
        {
            // Every slot is written even when its option is absent. The color, shape, size,
            // background and lightness creators return null for a null option, and the list
            // channels below receive an empty list rather than null.
            output._colorEncodingDefinition = CreateColorEncodingDefinition(style.color, output);
            output._shapeEncodingDefinition = CreateShapeEncodingDefinition(style.shape, output);
            output._sizeEncodingDefinition = CreateSizeEncodingDefinition(style.size, output);
            output._backgroundColorEncodingDefinition = CreateBackgroundColorEncodingDefinition(style.backgroundColor, output);
            output._lightnessEncodingDefinition = CreateLightnessEncodingDefinition(style.lightness, output);
            // Text, tooltip and extend go through the private Invoke wrappers, which forward to
            // the Create methods, so a subclass override of the text or tooltip creator is honored
            // for every list item.
            output._textEncodingDefinitions = MapItemsToDefinitions(style.text, output, InvokeTextEncodingDefinition);
            output._tooltipEncodingDefinitions = MapItemsToDefinitions(style.tooltip, output, InvokeTooltipEncodingDefinition);
            output._extendEncodingDefinitions = MapItemsToDefinitions(style.extend, output, InvokeExtendEncodingDefinition);
            output._filterEncodingDefinition = CreateFilterEncodingDefinition(style.filter, output);
        }

        /// <summary>
        /// Resolves the color channel in a fixed order: registry lookup, then number legend, then
        /// bin legend, then plain data legend; the first non-null result wins. For example, a field
        /// that builds as a number field gets a chip legend and the bin and data builders are never
        /// tried. The data builder rejects calculated fields, so a calculated field that is neither
        /// numeric nor binnable leaves the color slot null.
        /// </summary>
        protected virtual ILegendDefinition2 CreateColorEncodingDefinition(
            IRangeGroup a, T1 b)
        {
            if (a != null)
            {
                // A plugin-supplied legend definition takes priority over every default builder.
                var c = FindLegendDefinition(b._plotDefinition, a);
                if (c != null) return c;

                var d = BuildNumberLegendSource(a, b._dataSchema);
                if (d != null) return CreateNumberLegend(b._plotDefinition, d);

                var e = BuildBinLegendSource(a, b._dataSchema);
                if (e != null) return CreateBinLegend(b._plotDefinition, e);

                var f = BuildDataLegendSource(a, b._dataSchema);
                if (f != null) return CreateDataLegend(b._plotDefinition, f);
            }
            return null;
        }

        /// <summary>
        /// Shape has a single default after the registry: a plain legend of type Shape, which is
        /// null when the field does not build or is a calculated field.
        /// </summary>
        protected virtual ILegendDefinition2 CreateShapeEncodingDefinition(
            IAggregateOptions a, T1 b)
        {
            if (a != null)
            {
                var c = FindLegendDefinition(b._plotDefinition, a);
                if (c != null) return c;

                var d = BuildShapeLegendSource(a, b._dataSchema);
                if (d != null) return CreateShapeLegend(b._plotDefinition, d);
            }
            return null;
        }

        /// <summary>
        /// Size tries the bin source before the number source, the reverse of the color channel. A
        /// numeric size field that also builds as a bin field therefore becomes a bin legend; only
        /// when binning fails does it become a fixed number legend.
        /// </summary>
        protected virtual ILegendDefinition2 CreateSizeEncodingDefinition(
            ICategoryAggregate a, T1 b)
        {
            if (a != null)
            {
                var c = FindLegendDefinition(b._plotDefinition, a);
                if (c != null) return c;

                var d = BuildSizeBinLegendSource(a, b._dataSchema);
                if (d != null) return CreateSizeBinLegend(b._plotDefinition, d);

                var e = BuildSizeLegendSource(a, b._dataSchema);
                if (e != null) return CreateSizeLegend(b._plotDefinition, e);
            }
            return null;
        }

        /// <summary>
        /// Background color uses the registry first, then a plain legend of type Background built
        /// from the field and its sort settings.
        /// </summary>
        protected virtual ILegendDefinition2 CreateBackgroundColorEncodingDefinition(
            IAggregateSort a, T1 b)
        {
            if (a != null)
            {
                var c = FindLegendDefinition(b._plotDefinition, a);
                if (c != null) return c;

                var d = BuildBackgroundLegendSource(a, b._dataSchema);
                if (d != null) return CreateBackgroundLegend(b._plotDefinition, d);
            }
            return null;
        }

        /// <summary>
        /// Lightness has no default builder: without a registry match the slot stays null.
        /// </summary>
        protected virtual ILegendDefinition2 CreateLightnessEncodingDefinition(
            LightnessEncoding a, T1 b)
        {
            if (a != null)
            {
                return FindLegendDefinition(b._plotDefinition, a);
            }
            return null;
        }

        /// <summary>
        /// Text and tooltip items share the same field decoding; each is virtual so a subclass can
        /// change one channel without affecting the other.
        /// </summary>
        protected virtual IAliasedFieldDefinition CreateTextEncodingDefinition(IAliasAggregate a, T1 b)
        {
            return BuildFieldEncodingDefinition(a, b._dataSchema);
        }

        protected virtual IAliasedFieldDefinition CreateTooltipEncodingDefinition(IAliasAggregate a, T1 b)
        {
            return BuildFieldEncodingDefinition(a, b._dataSchema);
        }

        protected IAliasedFieldDefinition CreateExtendEncodingDefinition(
            IAliasAggregate a, T1 b)
        {
            return BuildFieldEncodingDefinition(a, b._dataSchema);
        }

        /// <summary>
        /// Delegates to the shared default FilterDefinitionBuilder instance with the context's data
        /// schema.
        /// </summary>
        protected IFilterDefinition CreateFilterEncodingDefinition(
            IFilterCondition a, T1 b)
        {
            return BuildFilterDefinition(a, b._dataSchema);
        }

        /// <summary>
        /// Produces an aliased field only when the field's type, as reported by NumberUtil, equals
        /// the string returned by the resource lookup; any other type yields null. The field
        /// expression is decoded into a list of field names and the label is split on the broken
        /// bar character, matched by position. Only the first field and first label are used. For
        /// example, two fields with label "A¦B" in non-strict mode give a definition for the first
        /// field labeled "A"; in strict mode the same input throws.
        /// </summary>
        protected IAliasedFieldDefinition BuildFieldEncodingDefinition(
            IAliasAggregate a, IDataSchema b)
        {
            if (NumberUtil.TypeOf((ChartValue)a.field) == ResourceStrings.LookupString("", 60442))
            {
                System.Collections.Generic.List<string> fieldList = DataFieldDefinitionFactory._decodeFieldNameWithFromatExpressionFromFieldListExpression(a.field);
                System.Collections.Generic.List<string> labelList = (a.label != null) ? StringUtil.split(a.label, @"¦") : new System.Collections.Generic.List<string>();
                // Strict mode is on only when the option implements IStrictModeOption and its
                // value is true; a null value counts as non-strict.
                System.Nullable<bool> strictMode = (a is IStrictModeOption strictModeOption) ? strictModeOption._strictMode : null;
                if (strictMode.HasValue && strictMode.Value && fieldList.Count > 1)
                {
                    throw new ErrorMessageException(GrapeCity.DataVisualization.Chart.ErrorCode.InConsistentFieldsAndLabels, new object[] { a.field });
                }

                // An empty decoded list, or a first field that does not resolve against the
                // schema, returns null rather than throwing.
                if (fieldList.Count > 0)
                {
                    var result = DataFieldDefinitionFactory._buildDataFieldDefinition(
                    ArrayExtensions.Get<string>(fieldList, 0), b, (labelList.Count > 0) ? ArrayExtensions.Get<string>(labelList, 0) : null);
                    if (result != null)
                    {
                        // The aggregate is passed to EnumHelper with First as the fallback; the
                        // alias is carried through unchanged.
                        return new AliasedFieldDefinition(
                            result,
                            EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>
                                (a.aggregate, GrapeCity.DataVisualization.Options.Aggregate.First),
                            a.alias);
                    }
                }
            }
            return null;
        }

        protected IFilterDefinition BuildFilterDefinition(
            IFilterCondition a, IDataSchema b)
        {
            return FilterDefinitionBuilder
                ._defaultFilterDefinitionBuilder._buildFilterDefinition(a, b);
        }

        /// <summary>
        /// Builds a single sortable field encoding from an axis option that implements
        /// IFieldFilter; any other axis option yields null. In strict mode zero fields always
        /// throws; when useAggregatedFieldDirectly is false exactly one field is required, and when
        /// it is true one or two fields are accepted. Only the first field is ever used. For
        /// example, strict mode with two fields throws when the flag is false and builds from the
        /// first field when it is true.
        /// </summary>
        protected IValueFieldEncoding BuildColorSortedFieldDefinition(
            ChartAxis2 a,
            IDataSchema b,
            System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> headerAggregation,
            bool useAggregatedFieldDirectly)
        {
            if (a is IFieldFilter c)
            {
                var labelList = (c.label != null) ? StringUtil.split(c.label, @"¦") : new System.Collections.Generic.List<string>();
                var fieldList = DataFieldDefinitionFactory._decodeFieldNameWithFromatExpressionFromFieldListExpression(c.field);
                System.Nullable<bool> strictMode = (a is IStrictModeOption strictModeOption) ? strictModeOption._strictMode : null;
                if (strictMode.HasValue && strictMode.Value &&
                    (fieldList.Count == 0 || (!useAggregatedFieldDirectly && fieldList.Count != 1) || (useAggregatedFieldDirectly && fieldList.Count > 2)))
                {
                    throw new ErrorMessageException(GrapeCity.DataVisualization.Chart.ErrorCode.InConsistentFieldsAndLabels, new object[] { c.field });
                }

                if (fieldList.Count > 0)
                {
                    var result = DataFieldDefinitionFactory._buildDataFieldDefinition(
                        ArrayExtensions.Get<string>(fieldList, 0), b, (labelList.Count > 0) ? ArrayExtensions.Get<string>(labelList, 0) : null);
                    if (result != null)
                    {
                        // The field's own aggregate wins; headerAggregation is used only when the
                        // field has none, and both may be null.
                        var aggregate = (c.aggregate != null)
                            ? c.aggregate
                            : headerAggregation;

                        ISortOrder sortDefinition = default;
                        // Only the first sort option is considered, keyed on the resolved field
                        // name and the chosen aggregate.
                        if (c.sort != null && c.sort.Count > 0)
                        {
                            sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(
                                ArrayExtensions.Get<SortOption>(c.sort, 0), b, result._getFieldName(), aggregate);
                        }

                        IFilterDefinition filterDefinition = default;
                        // The filter is optional; without one the encoding carries a null filter
                        // definition.
                        if (c.filter != null)
                        {
                            filterDefinition = FilterDefinitionBuilder
                                ._defaultFilterDefinitionBuilder._buildFilterDefinition(c.filter, b);
                        }

                        return new FieldEncoding(
                            result,
                            aggregate,
                            c.excludeNulls,
                            filterDefinition,
                            sortDefinition);
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Builds a two-field axis encoding: the first field becomes a sortable field encoding and
        /// the second is paired with it. Fields, labels and sort options are matched by position,
        /// so sort entry 0 belongs to field 0 and entry 1 to field 1. Strict mode throws on zero or
        /// more than two fields, but a single field passes that check and still returns null,
        /// because two fields are required to build anything. If the second field does not resolve,
        /// the whole result is null.
        /// </summary>
        protected IFilterableEncoding BuildSortedFieldPairDefinition(
            ChartAxis2 a, IDataSchema b)
        {
            if (a is IFieldFilter c)
            {
                var labelList = (c.label != null) ? StringUtil.split(c.label, @"¦") : new System.Collections.Generic.List<string>();
                var fieldList = DataFieldDefinitionFactory._decodeFieldNameWithFromatExpressionFromFieldListExpression(c.field);
                System.Nullable<bool> strictMode = (a is IStrictModeOption strictModeOption) ? strictModeOption._strictMode : null;
                if (strictMode.HasValue && strictMode.Value && (fieldList.Count == 0 || fieldList.Count > 2))
                {
                    throw new ErrorMessageException(GrapeCity.DataVisualization.Chart.ErrorCode.InConsistentFieldsAndLabels, new object[] { c.field });
                }

                if (fieldList.Count > 1)
                {
                    var firstDataFieldDefinition = DataFieldDefinitionFactory._buildDataFieldDefinition(
                    ArrayExtensions.Get<string>(fieldList, 0), b, (labelList.Count > 0) ? ArrayExtensions.Get<string>(labelList, 0) : null);
                    if (firstDataFieldDefinition != null)
                    {
                        ISortOrder sortDefinition1 = default;
                        if (c.sort != null && c.sort.Count > 0)
                        {
                            // Unlike the color variant, the sort is built with no aggregate.
                            sortDefinition1 = DataFieldDefinitionFactory._buildSortDefinition(
                                ArrayExtensions.Get<SortOption>(c.sort, 0), b, firstDataFieldDefinition._getFieldName(), default);
                        }

                        IFilterDefinition filterDefinition = default;
                        if (c.filter != null)
                        {
                            filterDefinition = FilterDefinitionBuilder
                                ._defaultFilterDefinitionBuilder._buildFilterDefinition(c.filter, b);
                        }

                        // The same filter definition is given to the inner first-field encoding
                        // and to the outer pair encoding built below.
                        var visualSortableDataFieldDefinition = new XDataFieldEncoding(
                            firstDataFieldDefinition, c.excludeNulls, filterDefinition, sortDefinition1);

                        var secondDataFieldDefinition = DataFieldDefinitionFactory._buildDataFieldDefinition(
                            ArrayExtensions.Get<string>(fieldList, 1), b, (labelList.Count > 1) ? ArrayExtensions.Get<string>(labelList, 1) : null);
                        if (secondDataFieldDefinition != null)
                        {
                            ISortOrder sortDefinition2 = default;
                            if (c.sort != null && c.sort.Count > 1)
                            {
                                sortDefinition2 = DataFieldDefinitionFactory._buildSortDefinition(
                                    ArrayExtensions.Get<SortOption>(c.sort, 1), b, secondDataFieldDefinition._getFieldName(), default);
                            }

                            return new XAxisEncoding(
                                visualSortableDataFieldDefinition,
                                secondDataFieldDefinition,
                                c.excludeNulls,
                                filterDefinition,
                                sortDefinition2);
                        }
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Builds a numeric range from lower and upper bound fields; both bounds must resolve as
        /// number fields, otherwise null is returned. a.field must be non-null because its bounds
        /// are read without a check, while a null label or a null bound is tolerated.
        /// </summary>
        protected IRangeFieldEncoding BuildNumberRangeDefinition(
            MeasureEncoding a, IDataSchema b)
        {
            // When a label is present the list always has two entries, possibly null, so the count
            // checks below only distinguish an absent label from a present one.
            var labelStringList = (a.label != null)
                ? new System.Collections.Generic.List<string>() { a.label.lower, a.label.upper }
                : new System.Collections.Generic.List<string>();
            var lowerDataFieldDefinition = (a.field.lower != null) ? DataFieldDefinitionFactory._buildNumberDataFieldDefinition(a.field.lower, b, (labelStringList.Count > 0) ? ArrayExtensions.Get<string>(labelStringList, 0) : null) : null;
            var upperDataFieldDefinition = (a.field.upper != null) ? DataFieldDefinitionFactory._buildNumberDataFieldDefinition(a.field.upper, b, (labelStringList.Count > 1) ? ArrayExtensions.Get<string>(labelStringList, 1) : null) : null;
            if (lowerDataFieldDefinition != null && upperDataFieldDefinition != null)
            {
                IFilterDefinition filterDefinition = default;
                if (a.filter != null)
                {
                    filterDefinition = FilterDefinitionBuilder
                                ._defaultFilterDefinitionBuilder._buildFilterDefinition(a.filter, b);
                }

                return new NumericRangeEncoding(
                    lowerDataFieldDefinition,
                    upperDataFieldDefinition,
                    a.aggregate,
                    a.excludeNulls,
                    filterDefinition);
            }
            return null;
        }

        /// <summary>
        /// Same shape as the numeric range builder, but both bounds must resolve as date fields and
        /// the result is a date range encoding.
        /// </summary>
        protected IRangeFieldEncoding BuildDateRangeDefinition(
            MeasureEncoding a, IDataSchema b)
        {
            var labelStringList = (a.label != null)
                ? new System.Collections.Generic.List<string>() { a.label.lower, a.label.upper }
                : new System.Collections.Generic.List<string>();
            var lowerDataFieldDefinition = (a.field.lower != null) ? DataFieldDefinitionFactory._buildDateDataFieldDefinition(a.field.lower, b, (labelStringList.Count > 0) ? ArrayExtensions.Get<string>(labelStringList, 0) : null) : null;
            var upperDataFieldDefinition = (a.field.upper != null) ? DataFieldDefinitionFactory._buildDateDataFieldDefinition(a.field.upper, b, (labelStringList.Count > 1) ? ArrayExtensions.Get<string>(labelStringList, 1) : null) : null;
            if (lowerDataFieldDefinition != null && upperDataFieldDefinition != null)
            {
                IFilterDefinition filterDefinition = default;
                if (a.filter != null)
                {
                    filterDefinition = FilterDefinitionBuilder
                                ._defaultFilterDefinitionBuilder._buildFilterDefinition(a.filter, b);
                }

                return new DateRangeEncoding(
                    lowerDataFieldDefinition,
                    upperDataFieldDefinition,
                    a.aggregate,
                    a.excludeNulls,
                    filterDefinition);
            }
            return null;
        }

        /// <summary>
        /// Builds the hierarchical field definitions for the group option but keeps only the first
        /// one; an empty result yields null. The sort is keyed on the raw field value from the
        /// option rather than on a resolved field name.
        /// </summary>
        protected IGroupedFieldDefinition BuildGroupDefinition(
            IGroupSort a, IDataSchema b)
        {
            var result = DataFieldDefinitionFactory._buildHierarchicalDataFieldDefinitions(a.field, a.label, b, false);
            if (result.Count > 0)
            {
                ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(a.SortOrder, b, a.field, default);
                return new OffsetHelper(
                    ArrayExtensions.Get<IDataFieldDefinition>(result, 0), a.group, a.excludeNulls, sortDefinition);
            }
            return null;
        }

        /// <summary>
        /// Keeps every hierarchical field definition and builds one sort keyed on the first
        /// resolved field name. That sort is placed in exactly one of two slots: the encoding slot
        /// when onlySortBeforeGrouping is true, otherwise the mapping slot; a null flag counts as
        /// false.
        /// </summary>
        protected IMultiFieldSortDefinition BuildGroupPairDefinition(
            IGroupSort a, IDataSchema b)
        {
            var result = DataFieldDefinitionFactory._buildHierarchicalDataFieldDefinitions(a.field, a.label, b, false);
            if (result.Count > 0)
            {
                ISortOrder mappingSortDefinition = DataFieldDefinitionFactory._buildSortDefinition(
                    a.SortOrder, b, ArrayExtensions.Get<IDataFieldDefinition>(result, 0)._getFieldName(), default);

                ISortOrder encodingSortDefinition = null;
                ISortOrder mappingSortDefinitionResult = null;
                if (a.onlySortBeforeGrouping == true)
                {
                    encodingSortDefinition = mappingSortDefinition;
                }
                else
                {
                    mappingSortDefinitionResult = mappingSortDefinition;
                }

                return new MultiFieldSortDefinition(
                    result, mappingSortDefinitionResult, encodingSortDefinition);
            }
            return null;
        }

        /// <summary>
        /// Returns null for a missing field. The sort is built before the field is resolved, so it
        /// is computed even when the number field does not build and null is returned.
        /// </summary>
        protected INumberFieldEncoding BuildNumberLegendSource(
            IRangeGroup a, IDataSchema b)
        {
            if (a.field == null) return null;

            ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(a.sort, b, a.field, default);
            ITypedDataFieldDefinition<IDataField2> result = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(a.field, b, a.label);
            if (result != null)
            {
                return new AggregateFieldSource(
                    result,
                    EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>(a.aggregate, GrapeCity.DataVisualization.Options.Aggregate.First),
                    sortDefinition);
            }
            return null;
        }

        /// <summary>
        /// Rejects calculated data fields by returning null, which is why a calculated color field
        /// can fall through every color builder.
        /// </summary>
        protected DataLegendSource BuildDataLegendSource(
            IRangeGroup a, IDataSchema b)
        {
            if (a.field == null) return null;

            ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(a.sort, b, a.field, default);
            IDataFieldDefinition dataFieldDefinition =
                DataFieldDefinitionFactory._buildDataFieldDefinition(a.field, b, a.label);
            if (dataFieldDefinition != null)
            {
                if (dataFieldDefinition._getDataField() is CalculatedDataField)
                {
                    return null;
                }
                return new DataFieldSource<IDataFieldDefinition>(
                        dataFieldDefinition,
                        EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>(a.aggregate, GrapeCity.DataVisualization.Options.Aggregate.First),
                        sortDefinition);
            }
            return null;
        }

        /// <summary>
        /// Same rules as the data legend source, but the sort comes from SortSettings on the
        /// aggregate-sort option.
        /// </summary>
        protected DataLegendSource BuildBackgroundLegendSource(
            IAggregateSort a, IDataSchema b)
        {
            if (a.field == null) return null;

            ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(a.SortSettings, b, a.field, default);
            IDataFieldDefinition dataFieldDefinition =
                DataFieldDefinitionFactory._buildDataFieldDefinition(a.field, b, a.label);
            if (dataFieldDefinition != null)
            {
                if (dataFieldDefinition._getDataField() is CalculatedDataField)
                {
                    return null;
                }
                return new DataFieldSource<IDataFieldDefinition>(
                        dataFieldDefinition,
                        EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>(a.aggregate, GrapeCity.DataVisualization.Options.Aggregate.First),
                        sortDefinition);
            }
            return null;
        }

        /// <summary>
        /// Same rules as the data legend source, applied to the shape option; calculated fields
        /// yield null.
        /// </summary>
        protected DataLegendSource BuildShapeLegendSource(
            IAggregateOptions a, IDataSchema b)
        {
            if (a.field == null) return null;

            ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(a.sort, b, a.field, default);
            IDataFieldDefinition dataFieldDefinition = DataFieldDefinitionFactory._buildDataFieldDefinition(a.field, b, a.label);
            if (dataFieldDefinition != null)
            {
                if (dataFieldDefinition._getDataField() is CalculatedDataField)
                {
                    return null;
                }
                return new DataFieldSource<IDataFieldDefinition>(
                    dataFieldDefinition,
                    EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>(a.aggregate, GrapeCity.DataVisualization.Options.Aggregate.First),
                    sortDefinition);
            }
            return null;
        }

        /// <summary>
        /// Resolves the field as a binned field; null when the field is missing or cannot be binned
        /// against the schema.
        /// </summary>
        protected IBinFieldEncoding BuildBinLegendSource(
            IRangeGroup a, IDataSchema b)
        {
            if (a.field == null) return null;

            ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(a.sort, b, a.field, default);
            ITypedDataFieldDefinition<IOriginalFieldSteps> result = DataFieldDefinitionFactory._buildBinDataFieldDefinition(a.field, b, a.label);
            if (result != null)
            {
                return new BinFieldSource(
                    result,
                    EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>(a.aggregate, GrapeCity.DataVisualization.Options.Aggregate.First),
                    sortDefinition);
            }
            return null;
        }

        /// <summary>
        /// Bin source for the size channel; identical to the color bin source except that it reads
        /// a category aggregate option.
        /// </summary>
        protected IBinFieldEncoding BuildSizeBinLegendSource(
            ICategoryAggregate a, IDataSchema b)
        {
            if (a.field == null) return null;

            ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(a.sort, b, a.field, default);
            ITypedDataFieldDefinition<IOriginalFieldSteps> result = DataFieldDefinitionFactory._buildBinDataFieldDefinition(a.field, b, a.label);
            if (result != null)
            {
                return new BinFieldSource(
                    result,
                    EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>(a.aggregate, GrapeCity.DataVisualization.Options.Aggregate.First),
                    sortDefinition);
            }
            return null;
        }

        /// <summary>
        /// Number source for the size channel, tried only after the size bin source returned null.
        /// </summary>
        protected INumberFieldEncoding BuildSizeLegendSource(
            ICategoryAggregate a, IDataSchema b)
        {
            if (a.field == null) return null;

            ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(a.sort, b, a.field, default);
            ITypedDataFieldDefinition<IDataField2> result = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(a.field, b, a.label);
            if (result != null)
            {
                return new AggregateFieldSource(
                    result,
                    EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>(a.aggregate, GrapeCity.DataVisualization.Options.Aggregate.First),
                    sortDefinition);
            }
            return null;
        }

        /// <summary>
        /// Color legends for numeric fields are drawn as chips.
        /// </summary>
        protected IAggregateNumberFieldLegendEncoding CreateNumberLegend(
            IPlotDefinition a,
            INumberFieldEncoding b)
        {
            return new NumberFieldLegendItem(
                a, GrapeCity.DataVisualization.Options.LegendType.Color,
                GrapeCity.DataVisualization.Chart.LegendVisualType.Chip, b);
        }

        /// <summary>
        /// Color legend over binned values.
        /// </summary>
        protected IAggregateBinFieldLegendEncoding CreateBinLegend(
            IPlotDefinition a,
            IBinFieldEncoding b)
        {
            return new AggregateBinFieldLegendItem(
                a, GrapeCity.DataVisualization.Options.LegendType.Color, b);
        }

        /// <summary>
        /// Plain color legend over discrete field values.
        /// </summary>
        protected IAggregateFieldLegendEncoding CreateDataLegend(
            IPlotDefinition a,
            DataLegendSource b)
        {
            return new PlainLegendItem(
                a, GrapeCity.DataVisualization.Options.LegendType.Color, b);
        }

        /// <summary>
        /// Plain legend of type Background over discrete field values.
        /// </summary>
        protected IAggregateFieldLegendEncoding CreateBackgroundLegend(
            IPlotDefinition a,
            DataLegendSource b)
        {
            return new PlainLegendItem(
                a, GrapeCity.DataVisualization.Options.LegendType.Background, b);
        }

        /// <summary>
        /// Plain legend of type Shape over discrete field values.
        /// </summary>
        protected IAggregateFieldLegendEncoding CreateShapeLegend(
            IPlotDefinition a,
            DataLegendSource b)
        {
            return new PlainLegendItem(
                a, GrapeCity.DataVisualization.Options.LegendType.Shape, b);
        }

        /// <summary>
        /// Size legend over binned values.
        /// </summary>
        protected IAggregateBinFieldLegendEncoding CreateSizeBinLegend(
            IPlotDefinition a,
            IBinFieldEncoding b)
        {
            return new AggregateBinFieldLegendItem(
                a, GrapeCity.DataVisualization.Options.LegendType.Size, b);
        }

        /// <summary>
        /// Size legend for numeric values; no legend type or visual type is passed here.
        /// </summary>
        protected IFixedNumberFieldLegendEncoding CreateSizeLegend(
            IPlotDefinition a,
            INumberFieldEncoding b)
        {
            return new FixedNumberFieldLegendItem(a, b);
        }

        /// <summary>
        /// Maps each option through the factory and collects the results. A null input list gives
        /// an empty list, never null; null items are skipped and null results are dropped, so
        /// output positions do not follow input positions. For example, items [t1, null, t3] where
        /// t3 maps to null give [r1].
        /// </summary>
        protected System.Collections.Generic.List<T1_0> MapItemsToDefinitions<T0_0, T1_0>(
            System.Collections.Generic.List<T0_0> a, T1 b, EncodingFactory<T0_0, T1, T1_0> c)
            where T0_0 : IChartOption
            where T1_0 : EncodingDefinition
        {
            System.Collections.Generic.List<T1_0> result = new System.Collections.Generic.List<T1_0>();
            if (a != null)
            {
                foreach (var item in a)
                {
                    if (item != null)
                    {
                        T1_0 r = c.Invoke(item, b);
                        if (r != null) ArrayExtensions.Append(result, new[] { r });
                    }
                }
            }
            return result;
        }

        /// <summary>
        /// Returns false when the option does not implement IStrictModeOption or its strict flag is
        /// null; otherwise returns the flag.
        /// </summary>
        protected bool IsStrictMode(
            IFieldRef a)
        {
            var result = false;
            if (a is IStrictModeOption strictModeOption)
            {
                if (strictModeOption._strictMode.HasValue)
                {
                    result = strictModeOption._strictMode.Value;
                }
            }
            return result;
        }

        /// <summary>
        /// Queries the built-in registry on every call, passing the plot area's plugin options and
        /// the plot's plugin collection. The plot definition must return a non-null plot area
        /// option, since its plugins are read directly.
        /// </summary>
        protected ILegendDefinition2 FindLegendDefinition(
            IPlotDefinition a,
            IFieldRef b)
        {
            return LegendDefinitionBuilderRegistry
                ._buildInEncodingLegendDefinitionBuilders()
                    ._findEncodingLegendDefinition(a, b, a._getPlotAreaOption().plugins, a._pluginCollection);
        }

        /// <summary>
        /// These private wrappers match the factory signature expected by MapItemsToDefinitions and
        /// forward to the Create methods, so overrides still apply.
        /// </summary>
        private IAliasedFieldDefinition
            InvokeTextEncodingDefinition(IAliasAggregate a, T1 b)
        {
            return CreateTextEncodingDefinition(a, b);
        }

        private IAliasedFieldDefinition
            InvokeTooltipEncodingDefinition(IAliasAggregate a, T1 b)
        {
            return CreateTooltipEncodingDefinition(a, b);
        }

        private IAliasedFieldDefinition
            InvokeExtendEncodingDefinition(IAliasAggregate a, T1 b)
        {
            return CreateExtendEncodingDefinition(a, b);
        }
    }
}
