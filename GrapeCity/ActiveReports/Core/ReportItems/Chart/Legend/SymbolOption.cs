/*
 * Holds what a legend symbol draws: a ChartValue Data point, a DataShape shape and a
 * SymbolItemType. Data and SymbolType carry converter attributes, while shape has none. Each
 * starts null or at the enum's default, and JSON is applied only when given.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolOption : OptionBase, AcjOptions, IChartOption
    {
        [Converter(typeof(PointConverter), new object[] { false })]
        public ChartValue Data
        {
            get
            {
                return _data;
            }
            set
            {
                if (value == _data)
                    return;
                _data = value;
            }
        }
        private ChartValue _data;

        public DataShape shape
        {
            get
            {
                return _shape;
            }
            set
            {
                // The shape is compared by reference, so a NamedContentOption clone counts as a
                // new shape even when its Name and content are equal.
                if (value as object == _shape as object)
                    return;
                _shape = value;
            }
        }
        private DataShape _shape;

        [Converter(typeof(EnumConverter2), new object[] { true, typeof(SymbolItemType) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(SymbolItemType) })]
        public SymbolItemType SymbolType
        {
            get
            {
                return _symbolType;
            }
            set
            {
                if (value == _symbolType)
                    return;
                _symbolType = value;
            }
        }
        private SymbolItemType _symbolType;

        public SymbolOption(JsonElement? raw = null, bool? strictMode = null) : base(null, strictMode)
        {
            _data = null;
            _shape = null;
            // default(SymbolItemType) is the enum value zero, whether or not a named member has
            // that value.
            _symbolType = default(SymbolItemType);
            if (raw != null)
            {
                JsonHelper.ApplyStrictOptions(this, raw, strictMode);
            }
        }
    }
}
