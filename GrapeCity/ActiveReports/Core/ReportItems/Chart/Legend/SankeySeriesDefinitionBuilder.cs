/*
 * Turns chart encoding options into a SankeySeriesDefinition by way of a mutable
 * SankeySeriesSettings. CreateContext makes the settings for a plot. AssignEncodingDefinitions
 * fills the category from options.category and the value list from options.values, then lets the
 * base assign the rest. __n7251274eafa01bbf49e54d46 copies every settings property into a new
 * definition. The category becomes a SankeyFieldPairDefinition built from a field-name list, and
 * each value axis goes through BuildColorSortedFieldDefinition.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
internal class SankeySeriesDefinitionBuilder : EncodingDefinitionsBuilder<ISankeySeries, ISankeySeriesSettings>
{
    protected override ISankeySeriesSettings CreateContext(IPlotDefinition plotDefinition)
    {
        return new SankeySeriesSettings(plotDefinition);
    }
    /// <summary>
    /// Reads the settings as they stand at call time, so it must come after
    /// AssignEncodingDefinitions. The definition's setters are private, so anything assigned to the
    /// settings later never reaches it.
    /// </summary>
    protected override ISankeySeries __n7251274eafa01bbf49e54d46(ISankeySeriesSettings settings)
    {
        return new SankeySeriesDefinition(settings._plotDefinition, settings._categoryEncodingDefinition, settings._valueEncodingDefinitions, settings._colorEncodingDefinition, settings._shapeEncodingDefinition, settings._sizeEncodingDefinition, settings._backgroundColorEncodingDefinition, settings._lightnessEncodingDefinition, settings._textEncodingDefinitions, settings._tooltipEncodingDefinitions, settings._extendEncodingDefinitions, settings._filterEncodingDefinition);
    }
    protected override void AssignEncodingDefinitions(IPlotDefinition plotDefinition, EncodingOptions options, ISankeySeriesSettings settings)
    {
        // The category and value encodings are set before the base call. A missing
        // options.category leaves the category null. A missing options.values gives an empty list
        // rather than null, which keeps _getValueEncodingDefinition from dereferencing null.
        settings._categoryEncodingDefinition = options.category != null ? BuildCategoryEncoding(options.category, settings) : null;
        settings._valueEncodingDefinitions = options.values != null ? BuildValueEncodings(plotDefinition, options.values, settings) : new System.Collections.Generic.List<IValueFieldEncoding>();
        base.AssignEncodingDefinitions(plotDefinition, options, settings);
    }
    protected System.Collections.Generic.List<IValueFieldEncoding> BuildValueEncodings(IPlotDefinition plotDefinition, System.Collections.Generic.List<ChartAxis2> values, ISankeySeriesSettings settings)
    {
        System.Collections.Generic.List<IValueFieldEncoding> encodings = new System.Collections.Generic.List<IValueFieldEncoding>();
        // Null axes are skipped and null encodings are dropped, so the result can be shorter than
        // values. For example, with [a, null, b] where b yields no encoding, the list holds only
        // a's encoding.
        foreach (ChartAxis2 value in values)
        {
            if (value == null)
            {
                continue;
            }
            IValueFieldEncoding encoding = BuildValueEncoding(value, settings);
            if (encoding != null)
            {
                ArrayExtensions.Append<IValueFieldEncoding>(encodings, new IValueFieldEncoding[] { encoding });
            }
        }
        return encodings;
    }
    protected ISankeyCategoryEncodingDefinition BuildCategoryEncoding(IDistinctTransform category, ISankeySeriesSettings settings)
    {
        return BuildFieldEncodingDefinition(category, settings._dataSchema);
    }
    protected IValueFieldEncoding BuildValueEncoding(ChartAxis2 value, ISankeySeriesSettings settings)
    {
        // The third argument is null and the flag is the EmbeddedArrays index 0 comparison, the
        // same for every value axis.
        return BuildColorSortedFieldDefinition(value, settings._dataSchema, null, (EmbeddedArrays.GetInt(0) != 0));
    }
    /// <summary>
    /// This factory and the four after it ignore their options and return null for any input, so
    /// this builder produces no color, shape, size, background-color or lightness definition.
    /// </summary>
    protected override ILegendDefinition2 CreateColorEncodingDefinition(IRangeGroup options, ISankeySeriesSettings settings)
    {
        return null;
    }
    protected override ILegendDefinition2 CreateShapeEncodingDefinition(IAggregateOptions options, ISankeySeriesSettings settings)
    {
        return null;
    }
    protected override ILegendDefinition2 CreateSizeEncodingDefinition(ICategoryAggregate options, ISankeySeriesSettings settings)
    {
        return null;
    }
    protected override ILegendDefinition2 CreateBackgroundColorEncodingDefinition(IAggregateSort options, ISankeySeriesSettings settings)
    {
        return null;
    }
    protected override ILegendDefinition2 CreateLightnessEncodingDefinition(LightnessEncoding options, ISankeySeriesSettings settings)
    {
        return null;
    }
    protected ISankeyCategoryEncodingDefinition BuildFieldEncodingDefinition(IDistinctTransform category, IDataSchema dataSchema)
    {
        // A null or empty field expression yields no category, before any name decoding or filter
        // building is done.
        if (category.@field == null || category.@field.Length == 0)
        {
            return null;
        }
        System.Collections.Generic.List<string> fieldNames = DataFieldDefinitionFactory._decodeFieldNameWithFromatExpressionFromFieldListExpression(category.@field);
        bool strictMode = IsStrictMode(category);
        IFilterDefinition filterDefinition = null;
        // The filter is built before the strict check. A filter is therefore constructed even when
        // strict mode then throws or the fields fail to resolve.
        if (category.filter != null)
        {
            filterDefinition = FilterDefinitionBuilder._defaultFilterDefinitionBuilder._buildFilterDefinition(category.filter, dataSchema);
        }
        // Strict mode requires exactly as many names as EmbeddedArrays.GetInt(2) gives, and
        // otherwise throws ErrorMessageException carrying the raw field expression. The names at
        // the GetInt(0) and GetInt(1) positions become the from and to fields. If either one fails
        // to build, the result is null rather than an error.
        if (strictMode)
        {
            if (fieldNames.Count != EmbeddedArrays.GetInt(2))
            {
                throw new ErrorMessageException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16), new object[] { category.@field });
            }
            IDataFieldDefinition fromField = DataFieldDefinitionFactory._buildDataFieldDefinition(ArrayExtensions.Get<string>(fieldNames, EmbeddedArrays.GetInt(0)), dataSchema, null);
            IDataFieldDefinition toField = DataFieldDefinitionFactory._buildDataFieldDefinition(ArrayExtensions.Get<string>(fieldNames, EmbeddedArrays.GetInt(1)), dataSchema, null);
            if (fromField != null && toField != null)
            {
                return new SankeyFieldPairDefinition(fromField, toField, category.excludeNulls, filterDefinition);
            }
            return null;
        }
        // Outside strict mode, a list that is too short simply yields null, and names beyond the
        // two read are ignored. A null name at either position leaves its field null, which also
        // yields null.
        if (fieldNames.Count > EmbeddedArrays.GetInt(1))
        {
            string fromName = ArrayExtensions.Get<string>(fieldNames, EmbeddedArrays.GetInt(0));
            IDataFieldDefinition fromField = fromName != null ? DataFieldDefinitionFactory._buildDataFieldDefinition(fromName, dataSchema, null) : null;
            string toName = ArrayExtensions.Get<string>(fieldNames, EmbeddedArrays.GetInt(1));
            IDataFieldDefinition toField = toName != null ? DataFieldDefinitionFactory._buildDataFieldDefinition(toName, dataSchema, null) : null;
            if (fromField != null && toField != null)
            {
                return new SankeyFieldPairDefinition(fromField, toField, category.excludeNulls, filterDefinition);
            }
        }
        return null;
    }
}
