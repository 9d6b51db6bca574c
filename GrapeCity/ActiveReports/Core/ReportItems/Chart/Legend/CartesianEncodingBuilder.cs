/*
 * Turns the encoding options of a Cartesian chart into encoding definitions and a legend
 * definition for it. CreateContext makes a CartesianEncodingState for each chart.
 * AssignEncodingDefinitions fills that state with the category, then the details, then the values,
 * and then calls the base class. The final method packs every field of the state into a
 * CartesianEncodings. Value encodings depend on whether a category was built, and the color legend
 * reads the category, value and detail definitions already stored, so the fill order matters. Most
 * factory methods try several builders in a fixed order and keep the first non-null result.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianEncodingBuilder : EncodingDefinitionsBuilder<IEncodingsDefinition, ait>
    {
        protected override void AssignEncodingDefinitions(IPlotDefinition chart, EncodingOptions plot, ait builder)
        {
            var _builder = builder;
            // The category goes first because CreateValueEncoding picks its builders by whether
            // _categoryEncodingDefinition is null. A missing category leaves it null.
            _builder._categoryEncodingDefinition = plot.category is null ? null : CreateCategoryEncoding(plot.category, builder);
            // Each detail is turned into a grouped field definition through CreateDetailEncoding,
            // which subclasses can override.
            builder._detailEncodingDefinitions = MapItemsToDefinitions<IGroupSort, IGroupedFieldDefinition>(plot.details, builder, (plot_detail, state) => CreateDetailEncoding(plot_detail, state));
            // Missing values become an empty list, so later lookups that loop over the value
            // encodings need no null check.
            builder._valueEncodingDefinitions = plot.values is not null ? CreateValueEncodings(chart, plot.values, builder) : new List<IFilterableEncoding>();

            // The base call comes last so that work reading the context, such as
            // CreateColorEncodingDefinition, sees the category, detail and value definitions
            // already assigned.
            base.AssignEncodingDefinitions(chart, plot, builder);
        }

        /// <summary>
        /// Each chart gets a fresh state whose detail and value lists start empty and whose
        /// category starts null.
        /// </summary>
        protected override ait CreateContext(IPlotDefinition chart)
        {
            return new CartesianEncodingState(chart);
        }

        protected virtual IGroupedFieldDefinition CreateDetailEncoding(IGroupSort plot_detail, ait builder)
        {
            return BuildGroupDefinition(plot_detail, builder._dataSchema);
        }

        /// <summary>
        /// Builds the final encodings from every definition gathered in the context. Color, shape,
        /// size, background color, lightness, text, tooltip, extend and filter come from fields
        /// kept outside the three set in this class.
        /// </summary>
        protected override IEncodingsDefinition __n7251274eafa01bbf49e54d46(ait builder)
        {
            return new CartesianEncodings(builder._plotDefinition, builder._categoryEncodingDefinition, builder._detailEncodingDefinitions, builder._valueEncodingDefinitions,
                                               builder._colorEncodingDefinition, builder._shapeEncodingDefinition, builder._sizeEncodingDefinition, builder._backgroundColorEncodingDefinition, builder._lightnessEncodingDefinition, builder._textEncodingDefinitions,
                                               builder._tooltipEncodingDefinitions, builder._extendEncodingDefinitions, builder._filterEncodingDefinition);
        }

        protected virtual PlotContext? CreateCategoryEncoding(IDistinctTransform category, ait _builder)
        {
            return BuildCategoryEncoding(category, _builder._dataSchema);
        }

        /// <summary>
        /// Null entries are skipped. Entries for which CreateValueEncoding finds no builder are
        /// also left out, so the result can be shorter than values, or empty.
        /// </summary>
        protected virtual List<IFilterableEncoding> CreateValueEncodings(IPlotDefinition chart, List<ChartAxis2> values, ait _builder)
        {
            var valueEncodingDefinitions = new List<IFilterableEncoding>();
            foreach (var value in values)
            {
                if (value is not null)
                {
                    var valueEncodingDefinition = CreateValueEncoding(value, _builder);
                    if (valueEncodingDefinition is not null)
                    {
                        ArrayExtensions.Append(valueEncodingDefinitions, valueEncodingDefinition);
                    }
                }
            }
            return valueEncodingDefinitions;
        }

        /// <summary>
        /// Without a category, a sorted field pair is tried first, then a color sorted field with
        /// no aggregate and a true flag. With a category, only a color sorted field with
        /// Aggregate.Count and a false flag is tried. If these give nothing and the value is a
        /// MeasureEncoding, it falls back to a number or date range. Otherwise it returns null,
        /// which CreateValueEncodings drops.
        /// </summary>
        protected virtual IFilterableEncoding CreateValueEncoding(ChartAxis2 value, ait _builder)
        {
            IFilterableEncoding? valueEncodingDefinition = null;

            if (_builder._categoryEncodingDefinition is null)
            {
                valueEncodingDefinition = BuildSortedFieldPairDefinition(value, _builder._dataSchema);
                if (valueEncodingDefinition is not null)
                {
                    return valueEncodingDefinition;
                }
                valueEncodingDefinition = BuildColorSortedFieldDefinition(value, _builder._dataSchema, null, true);
                if (valueEncodingDefinition is not null)
                {
                    return valueEncodingDefinition;
                }
            }
            else
            {
                valueEncodingDefinition = BuildColorSortedFieldDefinition(value, _builder._dataSchema, Aggregate.Count, false);
                if (valueEncodingDefinition is not null)
                {
                    return valueEncodingDefinition;
                }
            }

            if (value is MeasureEncoding measure)
            {
                return CreateMeasureEncoding(measure, _builder._dataSchema);
            }

            return null!;
        }

        protected IRangeFieldEncoding CreateMeasureEncoding(MeasureEncoding measure, IDataSchema dataSchema)
        {
            // A number range is preferred. The date range builder's result is returned as is when
            // no number range can be built.
            var valueEncodingDefinition = BuildNumberRangeDefinition(measure, dataSchema);
            if (valueEncodingDefinition is not null)
            {
                return valueEncodingDefinition;
            }

            return BuildDateRangeDefinition(measure, dataSchema);
        }

        /// <summary>
        /// The sources are tried in a fixed order: a legend already defined for the plot, then a
        /// series hierarchy, then a number, bin or data legend source. The first one found wins. A
        /// null color, or none found, gives a NullLegendItem, so this never returns null.
        /// </summary>
        protected override ILegendDefinition2 CreateColorEncodingDefinition(IRangeGroup? color, ait _builder)
        {
            if (color is not null)
            {
                var legend = FindLegendDefinition(_builder._plotDefinition, color);
                if (legend is not null)
                {
                    return legend;
                }

                // This reads the category, value and detail definitions from the context, which is
                // why AssignEncodingDefinitions fills them before calling the base class.
                var seriesHierarchy = BuildSeriesHierarchy(color, _builder._dataSchema, _builder._categoryEncodingDefinition, _builder._valueEncodingDefinitions, _builder._detailEncodingDefinitions);
                if (seriesHierarchy is not null)
                {
                    return CreateSeriesView(_builder._plotDefinition, seriesHierarchy);
                }

                var numberSource = BuildNumberLegendSource(color, _builder._dataSchema);
                if (numberSource is not null)
                {
                    return CreateNumberLegend(_builder._plotDefinition, numberSource);
                }

                var binSource = BuildBinLegendSource(color, _builder._dataSchema);
                if (binSource is not null)
                {
                    return CreateBinLegend(_builder._plotDefinition, binSource);
                }

                var legendDataSource = BuildDataLegendSource(color, _builder._dataSchema);
                if (legendDataSource is not null)
                {
                    return CreateDataLegend(_builder._plotDefinition, legendDataSource);
                }
            }

            return new NullLegendItem(_builder._plotDefinition);
        }

        protected PlotContext? BuildCategoryEncoding(IDistinctTransform category, IDataSchema dataSchema)
        {
            // A null category, a null field or an empty field yields no category encoding.
            if (category is null || category.field is null || category.field.Length == 0)
            {
                return null;
            }
            var dataFieldDefinitions = DataFieldDefinitionFactory._buildHierarchicalDataFieldDefinitions(category.field, category.label, dataSchema, true);

            // If the field expression produces no field definitions, there is no category either.
            if (dataFieldDefinitions.Count <= 0)
            {
                return null;
            }

            // The sort is built against the name of the first field only.
            var categorySortDefinition = DataFieldDefinitionFactory._buildSortDefinition(category.sort, dataSchema, dataFieldDefinitions[0]._getFieldName(), null);
            // onlySortBeforeGrouping routes the single sort definition into exactly one slot: as
            // the sort applied before grouping when true, or as the group sort when false. The
            // other slot stays null.
            var sortedDataFieldDefinitions = category.onlySortBeforeGrouping ? categorySortDefinition : null;
            var groupSortDefinition = category.onlySortBeforeGrouping ? null : categorySortDefinition;

            IFilterDefinition? categoryOrderByDataFilterDefinition = null;
            if (category.filter is not null)
            {
                categoryOrderByDataFilterDefinition = FilterDefinitionBuilder._defaultFilterDefinitionBuilder._buildFilterDefinition(category.filter, dataSchema);
            }

            // The date mode is kept only for a single date field. For example, one IDateDataField
            // passes category.dateMode on, while two fields, or one non-date field, pass null.
            var ordinal = dataFieldDefinitions.Count == 1 && dataFieldDefinitions[0]._getDataField() is IDateDataField;
            var dateMode = ordinal ? category.dateMode : null;

            return new HierarchyDefinition(dataFieldDefinitions, category.excludeNulls, categoryOrderByDataFilterDefinition,
                groupSortDefinition, sortedDataFieldDefinitions, dateMode);
        }

        /// <summary>
        /// Marker that the first normalized detail field must equal for BuildSeriesHierarchy to
        /// treat the rest of the fields as a series hierarchy.
        /// </summary>
        protected readonly string sentinelValue = "";

        protected IAggregateEncoding? BuildSeriesHierarchy(IRangeGroup detail, IDataSchema dataSchema, PlotContext? categoryEncodingDefinition,
            List<IFilterableEncoding> valueEncodingDefinitions, List<IGroupedFieldDefinition> detailEncodingDefinitions)
        {
            if (detail.field is not null)
            {
                // Each decoded field is trimmed and normalized in place, so the comparison with
                // sentinelValue and the later name matches use the normalized form.
                var detailFields = DataFieldDefinitionFactory._decodeExpressionsFromHierarchicalFieldExpression(detail.field);
                for (var i = 0; i < detailFields.Count; ++i)
                {
                    var detailField = PathTemplates.TrimWhitespace(detailFields[i]);
                    detailFields[i] = PathTemplates._normalize(detailField);
                }

                // Only when the first field equals sentinelValue is it removed and the remaining
                // names resolved. Any other first field, or no fields, makes this return null.
                if (detailFields.Count > 0 && detailFields[0] == sentinelValue)
                {
                    ArrayExtensions.shift(detailFields);

                    // Names that match no known definition are dropped, so the hierarchy can hold
                    // fewer fields than were listed.
                    var dataFieldDefinitions = CollectDataFieldDefinitions(detailFields, categoryEncodingDefinition, valueEncodingDefinitions, detailEncodingDefinitions);
                    // The detail sort is built without a field name, unlike the category sort.
                    var detailSortDefinition = DataFieldDefinitionFactory._buildSortDefinition(detail.sort, dataSchema, null, null);

                    return new ValueFieldsEncoding(valueEncodingDefinitions, dataFieldDefinitions, detailSortDefinition);
                }
            }
            return null;
        }

        protected ILegendValuesDefinition CreateSeriesView(IPlotDefinition plotDefinition, IAggregateEncoding seriesHierarchy)
        {
            return new ValuesNameLegendItem(plotDefinition, seriesHierarchy);
        }

        /// <summary>
        /// Keeps the order of detailFields for the definitions that are found.
        /// </summary>
        private List<IDataFieldDefinition> CollectDataFieldDefinitions(List<string> detailFields, PlotContext? categoryEncodingDefinition,
            List<IFilterableEncoding> valueEncodingDefinitions, List<IGroupedFieldDefinition> detailEncodingDefinitions)
        {
            var dataFieldDefinitions = new List<IDataFieldDefinition>();
            foreach (var detailField in detailFields)
            {
                var dataFieldDefinition = FindDataFieldDefinition(detailField, categoryEncodingDefinition, valueEncodingDefinitions, detailEncodingDefinitions);
                if (dataFieldDefinition is not null)
                {
                    ArrayExtensions.Append(dataFieldDefinitions, dataFieldDefinition);
                }
            }
            return dataFieldDefinitions;
        }

        /// <summary>
        /// Details are searched first and return on the first name match. The category fields come
        /// next. The X-field definitions of value encodings are searched only when there is no
        /// category, so with a category a name known only to a value encoding is not found.
        /// </summary>
        private IDataFieldDefinition? FindDataFieldDefinition(string fieldName, PlotContext? categoryEncodingDefinition,
            List<IFilterableEncoding> valueEncodingDefinitions, List<IGroupedFieldDefinition> detailEncodingDefinitions)
        {
            foreach (var detailEncodingDefinition in detailEncodingDefinitions)
            {
                var dataFieldDefinition = detailEncodingDefinition._dataFieldDefinition;
                if (fieldName == dataFieldDefinition._getFieldName())
                {
                    return dataFieldDefinition;
                }
            }

            if (categoryEncodingDefinition is not null)
            {
                foreach (var dataFieldDefinition in categoryEncodingDefinition._dataFieldDefinitions)
                {
                    if (fieldName == dataFieldDefinition._getFieldName())
                    {
                        return dataFieldDefinition;
                    }
                }
            }
            else
            {
                foreach (var valueEncodingDefinition in valueEncodingDefinitions)
                {
                    // Only value encodings that implement IDataFieldEncoding and expose a non-null
                    // X-field definition take part in the match.
                    if (valueEncodingDefinition is IDataFieldEncoding dataFieldEncoding)
                    {
                        var encodingDefinition = dataFieldEncoding._getXFieldEncodingDefinition();
                        if (encodingDefinition is not null)
                        {
                            if (encodingDefinition._getXDataFieldDefinition() is not null)
                            {
                                if (fieldName == encodingDefinition._getXDataFieldDefinition()!._getFieldName())
                                {
                                    return encodingDefinition._getXDataFieldDefinition();
                                }
                            }
                        }
                    }
                }
            }
            return null;
        }
    }
}
