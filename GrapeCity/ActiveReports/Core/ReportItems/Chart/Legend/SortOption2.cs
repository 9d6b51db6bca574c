/*
 * Describes a sort over a field: it extends FieldLabelOptions and adds an order of type OrderType
 * and an optional Aggregate. The order starts from EmbeddedArrays.GetInt(2) cast to OrderType and
 * the aggregate starts null. A supplied JSON element is applied after both defaults are set.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SortOption2 : FieldLabelOptions, SortOption, IFieldRef, IChartOption
    {
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(OrderType) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(OrderType) })]
        public OrderType order
        {
            get
            {
                return _order;
            }
            set
            {
                if (value == _order)
                    return;
                _order = value;
            }
        }
        private OrderType _order;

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
                // Because both sides are nullable, clearing an aggregate that is already null is a
                // no-op, while null against any set value counts as a change.
                var old = _aggregate;
                var @new = value;
                if (old == @new)
                    return;
                _aggregate = value;
            }
        }
        private Aggregate? _aggregate;

        public SortOption2(JsonElement? raw = null, bool? strictMode = null) : base(null, strictMode)
        {
            // The starting order comes from a table lookup rather than a literal, so changing that
            // table entry changes the default for every new sort.
            _order = (OrderType)EmbeddedArrays.GetInt(2);
            _aggregate = null;
            if (raw != null)
            {
                JsonHelper.ApplyStrictOptions(this, raw, strictMode);
            }
        }
    }
}
