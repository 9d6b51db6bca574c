/*
 * Turns a chart axis binding into a stock-chart value encoding for a cartesian plot, and styles
 * the matching legend symbols. ChartDefinitionFactory overrides the hooks of
 * CartesianEncodingBuilder. It keeps a plot context only when its first data field is a date or
 * Boolean field. It builds the value encoding by trying an OHLC layout, a high-low layout with an
 * X field, or a date-plus-amount transaction layout, and it supplies a series legend for color
 * while returning null for the detail, tooltip, shape, size and lightness hooks. OhlcEncoding,
 * OhlcXEncoding and TransactionEncoding hold the resolved field definitions and derive an
 * identifier and a label from them. LegendSymbolStyleBuilder6 is one shared builder that layers
 * configured, merged, selection and filtered styles onto a legend symbol style.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Only plot-context building uses the base behavior, and its result is filtered here; every
    /// encoding hook is replaced with stock-specific logic or a null result.
    /// </summary>
    internal class ChartDefinitionFactory : CartesianEncodingBuilder
    {
        /// <summary>
        /// Lets the base build the plot context, then accepts it only if the first data field
        /// definition wraps a date or Boolean data field. A null base result, a failed count check
        /// or any other field type makes this return null, so this factory declines the plot.
        /// </summary>
        protected override PlotContext __nbc07fdc0d074166add6118ab(IDistinctTransform transform, ait context)
        {
            System.Collections.Generic.List<IDataFieldDefinition> definitions = null;

            PlotContext plotContext = base.__nbc07fdc0d074166add6118ab(transform, context);
            if (plotContext != null)
            {
                IDataFieldDefinition firstDefinition = null;
                definitions = plotContext._dataFieldDefinitions;
                // Guards the indexed fetch below; if the check fails, firstDefinition stays null
                // and the method falls through to return null.
                if (definitions.Count > EmbeddedArrays.GetInt(0))
                {
                    firstDefinition = ArrayExtensions.Get<IDataFieldDefinition>(definitions, EmbeddedArrays.GetInt(0));
                }

                // This is the same date-or-Boolean test that BuildXDataFieldDefinition applies to
                // an X field, so a numeric or text first field rejects the whole context.
                if (firstDefinition != null && (firstDefinition._getDataField() is IDateDataField || firstDefinition._getDataField() is BooleanDataField))
                {
                    return plotContext;
                }
            }

            return null;
        }

        /// <summary>
        /// Picks the value encoding by whether the context already holds a category encoding. With
        /// one, only the plain OHLC layout is tried; without one, the X-bearing high-low layout is
        /// tried first and the transaction layout second. The first non-null result wins, and null
        /// means no value encoding could be formed.
        /// </summary>
        protected override IFilterableEncoding CreateValueEncoding(ChartAxis2 axis, ait context)
        {
            IFilterableEncoding encoding = null;
            if (context._categoryEncodingDefinition != null)
            {
                encoding = BuildOhlcDefinition(axis, context._dataSchema);
                if (encoding != null)
                {
                    return encoding;
                }
            }

            else
            {
                // High-low is tried before transaction, so a field list that satisfies both yields
                // an OhlcXEncoding and the transaction layout is never built.
                encoding = BuildHighLowDefinition(axis, context._dataSchema);
                if (encoding != null)
                {
                    return encoding;
                }

                encoding = BuildTransactionDefinition(axis, context._dataSchema);
                if (encoding != null)
                {
                    return encoding;
                }
            }

            return null;
        }

        /// <summary>
        /// Always null, so plots built by this factory carry no detail encoding.
        /// </summary>
        protected override IGroupedFieldDefinition CreateDetailEncoding(IGroupSort groupSort, ait context)
        {
            return null;
        }

        /// <summary>
        /// Always null, so no tooltip encoding is added.
        /// </summary>
        protected override IAliasedFieldDefinition CreateTooltipEncodingDefinition(IAliasAggregate aggregate, ait context)
        {
            return null;
        }

        /// <summary>
        /// Builds a series hierarchy from the range group and the category, value and detail
        /// encodings already stored in the context, so those must be set before this hook runs.
        /// With no range group or no hierarchy, a NullLegendItem bound to the plot definition is
        /// returned rather than null, so the caller always gets a legend definition.
        /// </summary>
        protected override ILegendDefinition2 CreateColorEncodingDefinition(IRangeGroup rangeGroup, ait context)
        {
            if (rangeGroup != null)
            {
                var hierarchy = BuildSeriesHierarchy(rangeGroup, context._dataSchema, context._categoryEncodingDefinition, context._valueEncodingDefinitions, context._detailEncodingDefinitions);
                if (hierarchy != null)
                {
                    return CreateSeriesView(context._plotDefinition, hierarchy);
                }
            }

            return new NullLegendItem(context._plotDefinition);
        }

        /// <summary>
        /// The shape, size and lightness hooks all return null, so color is the only legend
        /// encoding this factory provides.
        /// </summary>
        protected override ILegendDefinition2 CreateShapeEncodingDefinition(IAggregateOptions options, ait context)
        {
            return null;
        }

        protected override ILegendDefinition2 CreateSizeEncodingDefinition(ICategoryAggregate aggregate, ait context)
        {
            return null;
        }

        protected override ILegendDefinition2 CreateLightnessEncodingDefinition(LightnessEncoding lightness, ait context)
        {
            return null;
        }

        /// <summary>
        /// Resolves high, low, open and close numeric fields from either a field-list axis or a
        /// stock-field axis. In the field-list form, each name fills the first still-empty slot, in
        /// high, low, open, close order, for which it resolves as a number, and a name that
        /// resolves for none of them is skipped. Example: numeric names A, B, C, D give high=A,
        /// low=B, open=C, close=D; with only A and B, open and close stay null. A fifth name is
        /// ignored once all four slots are filled.
        /// </summary>
        protected IFilterableEncoding BuildOhlcDefinition(ChartAxis2 axis, IDataSchema schema)
        {
            ITypedDataFieldDefinition<IDataField2> high = default, low = default, open = default, close = default;
            if ((axis is IFieldFilter))
            {
                IFieldFilter fieldFilter = axis as IFieldFilter;
                foreach (var fieldName in DataFieldDefinitionFactory._decodeFieldNameWithFromatExpressionFromFieldListExpression(fieldFilter.@field))
                {
                    if (high == null)
                    {
                        high = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(fieldName, schema, null);
                        if (high != null)
                        {
                            continue;
                        }
                    }

                    if (low == null)
                    {
                        low = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(fieldName, schema, null);
                        if (low != null)
                        {
                            continue;
                        }
                    }

                    if (open == null)
                    {
                        open = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(fieldName, schema, null);
                        if (open != null)
                        {
                            continue;
                        }
                    }

                    // Close is the last slot, so no continue is needed after it.
                    if (close == null)
                    {
                        close = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(fieldName, schema, null);
                    }
                }

                // The filter is optional; it is built with the default filter builder only when
                // the axis carries a filter expression.
                IFilterDefinition filter = null;
                if ((fieldFilter.filter != null))
                {
                    filter = FilterDefinitionBuilder._defaultFilterDefinitionBuilder._buildFilterDefinition(fieldFilter.filter, schema);
                }

                // High and low are required in the field-list form; open and close may be null,
                // and OhlcEncoding skips null slots when it builds its identifier and label.
                if ((high != null) && (low != null))
                {
                    return new OhlcEncoding(high, low, open, close, fieldFilter.excludeNulls, filter);
                }

                return null;
            }

            // The stock-field form maps each of the four named sub-fields directly to its slot
            // instead of assigning names by position.
            if ((axis is IStockField))
            {
                IStockField stockField = axis as IStockField;
                ITypedDataFieldDefinition<IDataField2> stockHigh = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(stockField.@field.high, schema, null), stockLow = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(stockField.@field.low, schema, null), stockOpen = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(stockField.@field.open, schema, null), stockClose = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(stockField.@field.close, schema, null);
                IFilterDefinition stockFilter = null;
                if ((stockField.filter != null))
                {
                    stockFilter = FilterDefinitionBuilder._defaultFilterDefinitionBuilder._buildFilterDefinition(stockField.filter, schema);
                }

                return new OhlcEncoding(stockHigh, stockLow, stockOpen, stockClose, stockField.excludeNulls, stockFilter);
            }

            return null;
        }

        /// <summary>
        /// Works like BuildOhlcDefinition but also needs an X field that is a date or Boolean. In
        /// the field-list form, each name is first offered as X while none has qualified, and it
        /// then goes on to the high, low, open and close slots in the same way. In the stock-field
        /// form, the X sub-field must be present and must qualify.
        /// </summary>
        protected IFilterableEncoding BuildHighLowDefinition(ChartAxis2 axis, IDataSchema schema)
        {
            IDataFieldDefinition x = default;
            ITypedDataFieldDefinition<IDataField2> high = default, low = default, open = default, close = default, stockHigh = default, stockLow = default, stockOpen = default, stockClose = default;
            if ((axis is IFieldFilter))
            {
                IFieldFilter fieldFilter = axis as IFieldFilter;
                foreach (var fieldName in DataFieldDefinitionFactory._decodeFieldNameWithFromatExpressionFromFieldListExpression(fieldFilter.@field))
                {
                    if (x == null)
                    {
                        x = BuildXDataFieldDefinition(fieldName, schema, null);
                    }

                    if (high == null)
                    {
                        high = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(fieldName, schema, null);
                        if (high != null)
                        {
                            continue;
                        }
                    }

                    if (low == null)
                    {
                        low = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(fieldName, schema, null);
                        if (low != null)
                        {
                            continue;
                        }
                    }

                    if (open == null)
                    {
                        open = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(fieldName, schema, null);
                        if (open != null)
                        {
                            continue;
                        }
                    }

                    if (close == null)
                    {
                        close = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(fieldName, schema, null);
                    }
                }

                IFilterDefinition filter = null;
                if ((fieldFilter.filter != null))
                {
                    filter = FilterDefinitionBuilder._defaultFilterDefinitionBuilder._buildFilterDefinition(fieldFilter.filter, schema);
                }

                // These checks run after the loop and after the filter is built. A missing X, high
                // or low rejects this layout, which lets CreateValueEncoding fall through to the
                // transaction form.
                if (x == null)
                {
                    return null;
                }

                if (high == null)
                {
                    return null;
                }

                if (low == null)
                {
                    return null;
                }

                // The X wrapper gets the same excludeNulls flag as the encoding, and null for its
                // last two arguments.
                return new OhlcXEncoding(new XDataFieldEncoding(x, fieldFilter.excludeNulls, null, null), high, low, open, close, fieldFilter.excludeNulls, filter);
            }

            if ((axis is IStockField))
            {
                IStockField stockField = axis as IStockField;
                stockHigh = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(stockField.@field.high, schema, null);
                stockLow = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(stockField.@field.low, schema, null);
                stockOpen = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(stockField.@field.open, schema, null);
                stockClose = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(stockField.@field.close, schema, null);

                IDataFieldDefinition stockX = null;
                if ((stockField.@field.x != null))
                {
                    stockX = BuildXDataFieldDefinition(stockField.@field.x, schema, null);
                }

                // Without a qualifying X, the stock form returns null even if all four value
                // fields resolved.
                if (stockX != null)
                {
                    XDataFieldEncoding xEncoding = new XDataFieldEncoding(stockX, stockField.excludeNulls, null, null);
                    IFilterDefinition stockFilter = null;
                    if ((stockField.filter != null))
                    {
                        stockFilter = FilterDefinitionBuilder._defaultFilterDefinitionBuilder._buildFilterDefinition(stockField.filter, schema);
                    }

                    return new OhlcXEncoding(xEncoding, stockHigh, stockLow, stockOpen, stockClose, stockField.excludeNulls, stockFilter);
                }
            }

            return null;
        }

        /// <summary>
        /// Looks in a field list for one date field and one numeric amount. While the date slot is
        /// empty, each name is first tried as a date; otherwise it fills the amount slot if it is
        /// numeric. Example: D (date) then T (number) gives date=D and transaction=T, and T then D
        /// gives the same result if T does not resolve as a date. Both fields are required, but
        /// only the amount is passed to TransactionEncoding. Any other axis kind yields null.
        /// </summary>
        protected IFilterableEncoding BuildTransactionDefinition(ChartAxis2 axis, IDataSchema schema)
        {
            IDataFieldDefinition date = default;
            ITypedDataFieldDefinition<IDataField2> transaction = default;
            if ((axis is IFieldFilter))
            {
                IFieldFilter fieldFilter = axis as IFieldFilter;
                foreach (var fieldName in DataFieldDefinitionFactory._decodeFieldNameWithFromatExpressionFromFieldListExpression(fieldFilter.@field))
                {
                    if (date == null)
                    {
                        date = DataFieldDefinitionFactory._buildDateDataFieldDefinition(fieldName, schema, null);
                        if (date != null)
                        {
                            continue;
                        }
                    }

                    if (transaction == null)
                    {
                        transaction = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(fieldName, schema, null);
                    }
                }

                // Both fields are checked before the filter is built, so a rejected layout never
                // builds a filter.
                if ((transaction == null) || (date == null))
                {
                    return null;
                }

                IFilterDefinition filter = null;
                if ((fieldFilter.filter != null))
                {
                    filter = FilterDefinitionBuilder._defaultFilterDefinitionBuilder._buildFilterDefinition(fieldFilter.filter, schema);
                }

                return new TransactionEncoding(transaction, fieldFilter.excludeNulls, filter);
            }

            return null;
        }

        /// <summary>
        /// Resolves a field of any type with the given format and keeps it only if it wraps a date
        /// or Boolean data field; an unresolved or other-typed field gives null.
        /// </summary>
        private IDataFieldDefinition BuildXDataFieldDefinition(string fieldName, IDataSchema schema, string format)
        {
            IDataFieldDefinition definition = DataFieldDefinitionFactory._buildDataFieldDefinition(fieldName, schema, format);
            if (definition != null)
            {
                if ((definition._getDataField() is IDateDataField) || (definition._getDataField() is BooleanDataField))
                {
                    return definition;
                }

                return null;
            }

            return null;
        }
    }

    /// <summary>
    /// Holds the four price field definitions, and any of them except the ones the caller required
    /// may be null. The identifier and label are computed on first request and then reused from the
    /// cache. This works because the field properties have private setters and only the constructor
    /// assigns them.
    /// </summary>
    internal class OhlcEncoding : FilterableEncodingBase, OhlcDefinition
    {
        private string cachedIdentifier;
        private string cachedLabel;
        public OhlcEncoding(ITypedDataFieldDefinition<IDataField2> high, ITypedDataFieldDefinition<IDataField2> low, ITypedDataFieldDefinition<IDataField2> open, ITypedDataFieldDefinition<IDataField2> close, bool excludeNulls, IFilterDefinition filter) : base(excludeNulls, filter, null)
        {
            cachedIdentifier = null;
            cachedLabel = null;
            _highFieldDefinition = high;
            _lowFieldDefinition = low;
            _openFieldDefinition = open;
            _closeFieldDefinition = close;
        }

        /// <summary>
        /// Joins the labels of the fields that are set, in high, low, open, close order, with a
        /// separator looked up from resources. A null slot is skipped rather than leaving an empty
        /// entry, so high A and low B with no open or close give two entries.
        /// </summary>
        private string BuildLabel(IDataFieldDefinition high, IDataFieldDefinition low, IDataFieldDefinition open, IDataFieldDefinition close)
        {
            System.Collections.Generic.List<string> labels = new System.Collections.Generic.List<string>();
            if (_highFieldDefinition != null)
            {
                ArrayExtensions.Append<string>(labels, new string[] { _highFieldDefinition._label });
            }

            if (_lowFieldDefinition != null)
            {
                ArrayExtensions.Append<string>(labels, new string[] { _lowFieldDefinition._label });
            }

            if (_openFieldDefinition != null)
            {
                ArrayExtensions.Append<string>(labels, new string[] { _openFieldDefinition._label });
            }

            if (_closeFieldDefinition != null)
            {
                ArrayExtensions.Append<string>(labels, new string[] { _closeFieldDefinition._label });
            }

            return ArrayExtensions.Join<string>(labels, ResourceStrings.LookupString("", 58614));
        }

        public ITypedDataFieldDefinition<IDataField2> _highFieldDefinition
        {
            get;
            private set;
        }

        public ITypedDataFieldDefinition<IDataField2> _lowFieldDefinition
        {
            get;
            private set;
        }

        public ITypedDataFieldDefinition<IDataField2> _openFieldDefinition
        {
            get;
            private set;
        }

        public ITypedDataFieldDefinition<IDataField2> _closeFieldDefinition
        {
            get;
            private set;
        }

        /// <summary>
        /// Uses field names rather than labels, in the same order with null slots skipped, joined
        /// by its own resource-provided separator. The first call computes and stores the result,
        /// and later calls return the stored string.
        /// </summary>
        public override string _getIdentifier()
        {
            if (cachedIdentifier == null)
            {
                System.Collections.Generic.List<string> fieldNames = new System.Collections.Generic.List<string>();
                if (_highFieldDefinition != null)
                {
                    ArrayExtensions.Append<string>(fieldNames, new string[] { _highFieldDefinition._getFieldName() });
                }

                if (_lowFieldDefinition != null)
                {
                    ArrayExtensions.Append<string>(fieldNames, new string[] { _lowFieldDefinition._getFieldName() });
                }

                if (_openFieldDefinition != null)
                {
                    ArrayExtensions.Append<string>(fieldNames, new string[] { _openFieldDefinition._getFieldName() });
                }

                if (_closeFieldDefinition != null)
                {
                    ArrayExtensions.Append<string>(fieldNames, new string[] { _closeFieldDefinition._getFieldName() });
                }

                cachedIdentifier = ArrayExtensions.Join<string>(fieldNames, ResourceStrings.LookupString("", 62744));
            }

            return cachedIdentifier;
        }

        public override string _getLabel()
        {
            if (cachedLabel == null)
            {
                cachedLabel = BuildLabel(_highFieldDefinition, _lowFieldDefinition, _openFieldDefinition, _closeFieldDefinition);
            }

            return cachedLabel;
        }
    }

    /// <summary>
    /// Wraps the single numeric amount field. The identifier and label are read straight from that
    /// field on every call, without caching; BuildTransactionDefinition only constructs it with a
    /// non-null field, and a null field would make both calls throw.
    /// </summary>
    internal class TransactionEncoding : FilterableEncodingBase, TransactionDefinition
    {
        public TransactionEncoding(ITypedDataFieldDefinition<IDataField2> transaction, bool excludeNulls, IFilterDefinition filter) : base(excludeNulls, filter, null)
        {
            _transactionDataFieldDefinition = transaction;
        }

        public ITypedDataFieldDefinition<IDataField2> _transactionDataFieldDefinition
        {
            get;
            private set;
        }

        public override string _getIdentifier()
        {
            return _transactionDataFieldDefinition._getFieldName();
        }

        public override string _getLabel()
        {
            return _transactionDataFieldDefinition._label;
        }
    }

    /// <summary>
    /// Adds an X field encoding to the OHLC fields. The identifier and label are inherited, so they
    /// do not include the X field.
    /// </summary>
    internal class OhlcXEncoding : OhlcEncoding, OhlcDefinition, IXFieldEncoding
    {
        private readonly IXDataFieldEncoding xFieldEncoding;
        public OhlcXEncoding(IXDataFieldEncoding xEncoding, ITypedDataFieldDefinition<IDataField2> high, ITypedDataFieldDefinition<IDataField2> low, ITypedDataFieldDefinition<IDataField2> open, ITypedDataFieldDefinition<IDataField2> close, bool excludeNulls, IFilterDefinition filter) : base(high, low, open, close, excludeNulls, filter)
        {
            xFieldEncoding = xEncoding;
        }

        public IXDataFieldEncoding _getXFieldEncodingDefinition()
        {
            return xFieldEncoding;
        }
    }

    /// <summary>
    /// Builds the styles for stock legend symbols, and hands out one shared instance through
    /// _stockLegendSymbolStyleBuilder.
    /// </summary>
    internal class LegendSymbolStyleBuilder6 : LegendSymbolStyleBuilderBase, ILegendSymbolStyleBuilder
    {
        private static ILegendSymbolStyleBuilder instance;

        /// <summary>
        /// Synchronized serializes calls to this static method, so concurrent first calls create
        /// only one instance, and every later call returns that same instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static ILegendSymbolStyleBuilder _stockLegendSymbolStyleBuilder()
        {
            if (instance == null)
            {
                instance = new LegendSymbolStyleBuilder6();
            }

            return instance;
        }

        /// <summary>
        /// Builds the style in layers, applied in this order: an empty base style, the stroke from
        /// the symbol's color builder, the style option from the plot definition's config, the data
        /// point style merged with common defaults, a selected or unselected style when the plot
        /// area has a selection, and finally the filtered-out style when the item's data is
        /// filtered. Later steps can replace values that earlier steps set, so reordering them
        /// changes the result.
        /// </summary>
        public override IStyle2 _buildLegendSymbolStyle(ILegendSymbolView symbolView, IRenderContext renderContext, bool isPreview)
        {
            IStyle2 style = default;
            IColor color = default;
            IMarkerStyle dataPointStyle = default, commonStyle = default;
            SelectionStyleOption selectedStyle = default, unselectedStyle = default, commonSelectedStyle = default, commonUnselectedStyle = default;
            ILegendItemView legendItemView = default;
            // One empty Nullable<double> is reused for each numeric argument of _buildStyle, and
            // null is passed for the rest.
            System.Nullable<double> noValue = new System.Nullable<double>();

            style = StyleBuilder._buildStyle(noValue, null, noValue, null, noValue, null, null);
            color = symbolView._colorBuilder._buildLegendSymbolColor(symbolView);
            // If there is no color, the stroke keeps whatever _buildStyle gave it.
            if (color != null)
            {
                style.stroke = color;
            }

            // The config style is reached through the legend item, the legend view and the plot
            // area view, so the symbol must already be attached to a plot area.
            ChartStyleConverter._applyStyleOption(style, symbolView._legendItemView()._getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().style);

            dataPointStyle = symbolView._getDataPointStyleOption();
            selectedStyle = symbolView._getSelectedStyle();
            unselectedStyle = symbolView._getUnselectedStyle();
            commonStyle = GetCommonStyle(symbolView);
            commonSelectedStyle = GetCommonSelectedStyle(symbolView);
            commonUnselectedStyle = GetCommonUnselectedStyle(symbolView);
            // Merges the common options into the symbol's own data point and selection options
            // before any of them is applied.
            StyleOptionMerger._mergeDataPointStyleOption(dataPointStyle, commonStyle);
            StyleOptionMerger._mergeSelectionStyleOption(selectedStyle, commonSelectedStyle);
            StyleOptionMerger._mergeSelectionStyleOption(unselectedStyle, commonUnselectedStyle);
            ChartStyleConverter._applyDataPointStyleOption(style, dataPointStyle);

            // With a selection on the plot area, a selected item gets the selected style. An
            // unselected item gets the unselected style only if its related view count passes the
            // EmbeddedArrays.GetInt(0) check; otherwise it keeps the plain data point style.
            if (symbolView._legendItemView()._getLegendView()._getPlotAreaView()._hasSelection())
            {
                if (symbolView._legendItemView()._isSelected())
                {
                    ChartStyleConverter._applyDataPointStyleOption(style, selectedStyle);
                }
                else if (symbolView._legendItemView()._getRelatedViewCount() > EmbeddedArrays.GetInt(0))
                {
                    ChartStyleConverter._applyDataPointStyleOption(style, unselectedStyle);
                }
            }

            legendItemView = symbolView._legendItemView();
            // The filtered-out style is applied after all selection styling, so a filtered item
            // looks filtered whether or not it is selected.
            if ((legendItemView._data._filtered))
            {
                StyleBuilder._applyStyle(style, legendItemView._filteredOutSymbolStyle);
            }

            return style;
        }
    }
}
