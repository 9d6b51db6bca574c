/*
 * Holds a single ChartValue, read through PointConverter, with no validation; it starts null, and
 * a supplied JSON element is applied after that.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ValueOptions : OptionBase, IValueOption, IChartOption
    {
        private ChartValue _value;
        [Converter(typeof(PointConverter), new object[] { true })]
        public ChartValue value
        {
            get => _value;
            set
            {
                // Uses ChartValue's == operator, which is a reference comparison unless that type
                // defines its own.
                if (_value == value)
                    return;
                _value = value;
            }
        }
        public ValueOptions(JsonElement? option = null, bool? _strictMode = null)
            : base(default, _strictMode)
        {
            _value = null;
            if (option != null)
            {
                JsonHelper.ApplyStrictOptions<ValueOptions>(this, option, _strictMode);
            }
        }
    }
}
