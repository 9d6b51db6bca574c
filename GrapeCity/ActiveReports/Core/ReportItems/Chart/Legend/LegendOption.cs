/*
 * Keeps a chart legend's settings: a nullable SjsLegendPosition, a flag for showing the legend
 * without overlapping the chart (default true) and a symbol size held as an ISizeOption. Each
 * setter returns early when the new value equals the stored one, and symbolSize is compared by
 * reference. The constructor sets the defaults first, then lets JsonHelper.ApplyStrictOptions fill
 * the properties from a supplied JSON element.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendOption : OptionBase, ILegendOption, IChartOption
    {
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(SjsLegendPosition) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(SjsLegendPosition) })]
        public SjsLegendPosition? excelPosition
        {
            get
            {
                return _excelPosition;
            }
            set
            {
                SjsLegendPosition? old = _excelPosition;
                SjsLegendPosition? @new = value;
                // This is a nullable comparison: null equals null, so assigning null to an unset
                // position stores nothing new, while null against a set position counts as a
                // change.
                if (old == @new)
                    return;
                this._excelPosition = value;
            }
        }
        private SjsLegendPosition? _excelPosition;

        [Converter(typeof(BoolConverter), new object[] { true })]
        public bool showLegendWithoutOverlappingChart
        {
            get
            {
                return _showLegendWithoutOverlappingChart;
            }
            set
            {
                if (value == _showLegendWithoutOverlappingChart)
                    return;
                _showLegendWithoutOverlappingChart = value;
            }
        }
        private bool _showLegendWithoutOverlappingChart;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_SjsLegendSymbolSizeOption" })]
        public ISizeOption symbolSize
        {
            get
            {
                return _symbolSize;
            }
            set
            {
                // Casting both sides to object forces a reference comparison, so a distinct size
                // instance with equal contents still replaces the stored one.
                if (value as object == _symbolSize as object)
                    return;
                _symbolSize = value;
            }
        }
        private ISizeOption _symbolSize;

        public LegendOption(JsonElement? raw = null, bool? strictMode = null) : base(null, strictMode)
        {
            _showLegendWithoutOverlappingChart = true;
            _symbolSize = null;
            _excelPosition = null;
            if (raw != null)
            {
                JsonHelper.ApplyStrictOptions(this, raw, strictMode);
            }
        }
    }
}
