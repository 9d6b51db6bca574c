/*
 * Describes a stock chart field: an IHighLowValues reference (such as an OhlcDataOption), an
 * optional aggregate, an excludeNulls flag and an IFilterCondition filter. It derives from
 * EmptyOptions and implements both IStockField and ChartAxis2. All four properties start null or
 * false, and the interface-typed ones are compared by reference in their setters. A supplied JSON
 * element is applied last, so its values win over the defaults.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StockField : EmptyOptions, IStockField, ChartAxis2, IChartOption
    {
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_StockFieldOption" })]
        public IHighLowValues field
        {
            get
            {
                return _field;
            }
            set
            {
                // Replacing field with a different instance that holds the same strings still
                // counts as a change.
                if (value as object == _field as object)
                    return;
                _field = value;
            }
        }
        private IHighLowValues _field;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(Aggregate) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(Aggregate) })]
        public Aggregate? aggregate
        {
            get
            {
                return _aggregate;
            }
            set
            {
                var old = _aggregate;
                var @new = value;
                if (old == @new)
                    return;
                _aggregate = value;
            }
        }
        private Aggregate? _aggregate;

        [Converter(typeof(BoolConverter), new object[] { true })]
        public bool excludeNulls
        {
            get
            {
                return _excludeNulls;
            }
            set
            {
                if (value == _excludeNulls)
                    return;
                _excludeNulls = value;
            }
        }
        private bool _excludeNulls;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ChoiceConverter), new object[] { true })]
        public IFilterCondition filter
        {
            get
            {
                return _filter;
            }
            set
            {
                // The filter is an interface reference compared by identity, so only assigning the
                // same instance is skipped.
                if (value as object == _filter as object)
                    return;
                _filter = value;
            }
        }
        private IFilterCondition _filter;

        public StockField(JsonElement? raw = null, bool? strictMode = null) : base(null, strictMode)
        {
            // Defaults are set before the raw element is applied.
            _excludeNulls = false;
            _aggregate = null;
            _field = null;
            _filter = null;
            if (raw != null)
            {
                JsonHelper.ApplyStrictOptions(this, raw, strictMode);
            }
        }
    }
}
