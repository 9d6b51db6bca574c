/*
 * Adds a nullable period to the inherited Trendline settings and pins type to a string looked up
 * through ResourceStrings in the constructor. The overriding type setter discards every
 * assignment, so only the constructor decides the type.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PeriodOptions : Trendline, IScatterSeriesSource, IChartData, IStyled, IChartOption
    {
        private double? _period;
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public override string type
        {
            get => typeValue;
            // The setter is empty, so any assignment through this property is dropped and the
            // value set in the constructor stays.
            set
            {
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(IntConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { true, 2, null, false, true })]
        public double? period
        {
            get => _period;
            set
            {
                // The validator gets the five attribute arguments plus two trailing false values;
                // its result, not the raw argument, is compared and stored.
                value = new NullableDoubleValidator(true, 2, null, false, true, false, false).validate(value, Keys.Period, this);
                if (_period == value)
                    return;
                _period = value;
            }
        }
        public PeriodOptions(JsonElement? option = null, bool? _strictMode = null)
            : base(default, _strictMode)
        {
            // Written to the field because the type setter ignores assignments.
            typeValue = ResourceStrings.LookupString("", 57364);
            _period = default;
            if (option != null)
            {
                JsonHelper.ApplyStrictOptions<PeriodOptions>(this, option, _strictMode);
            }
        }
    }
}
