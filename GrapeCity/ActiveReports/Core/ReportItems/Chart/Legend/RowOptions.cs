/*
 * Holds one nullable row number, checked by a NullableIntRangeValidator on every assignment
 * through the property; it starts null, and a supplied JSON element is applied after that default.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RowOptions : OptionBase, IRowOption, IChartOption
    {
        private int? _row;
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(IntConverter), new object[] { false })]
        [Validator(typeof(NullableIntRangeValidator), new object[] { false, 2, 0, null })]
        public int? row
        {
            get => _row;
            set
            {
                // The setter passes the attribute's four arguments plus a trailing false; the
                // validated result, keyed by Keys.Row, is what gets compared and stored.
                value = new NullableIntRangeValidator(false, 2, 0, null, false).validate(value, Keys.Row, this);
                if (_row == value)
                    return;
                _row = value;
            }
        }
        public RowOptions(JsonElement? option = null, bool? _strictMode = null)
            : base(default, _strictMode)
        {
            _row = default;
            if (option != null)
            {
                JsonHelper.ApplyStrictOptions<RowOptions>(this, option, _strictMode);
            }
        }
    }
}
