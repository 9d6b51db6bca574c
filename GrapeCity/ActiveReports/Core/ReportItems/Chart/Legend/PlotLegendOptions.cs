/*
 * Holds a plot name and a nullable LegendType, both null until a JSON element sets them. Neither
 * setter validates; each only skips the store when the new value equals the current one.
 */
using GrapeCity.DataVisualization.Options;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotLegendOptions : OptionBase, LegendItem6, IChartOption
    {
        private string _plotName;
        private LegendType? _type;
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string plotName
        {
            get => _plotName;
            set
            {
                // String == compares contents, so reassigning an equal string does nothing.
                if (_plotName == value)
                    return;
                _plotName = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(LegendType) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(LegendType) })]
        public LegendType? type
        {
            get => _type;
            set
            {
                // Two nulls compare equal here, as do equal enum values.
                if (_type == value)
                    return;
                _type = value;
            }
        }
        public PlotLegendOptions(JsonElement? option = null, bool? _strictMode = null)
            : base(default, _strictMode)
        {
            // Applied JSON comes after these defaults, so it is not overwritten.
            _plotName = null;
            _type = default;
            if (option != null)
            {
                JsonHelper.ApplyStrictOptions<PlotLegendOptions>(this, option, _strictMode);
            }
        }
    }
}
