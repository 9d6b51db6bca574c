/*
 * Defines a trendline option whose kind is fixed and which carries an optional integer period. The
 * type getter returns the inherited typeValue, which the constructor sets to "trendline", and the
 * setter discards whatever it receives. The period setter stores whatever its
 * NullableIntRangeValidator returns.
 */
using System;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TimePeriodOption : Trendline, RegressionOption, IChartData, IStyled, IChartOption {
        private int? _period;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public override string type
        {
            get {
                return typeValue;
            }
            // Assignments are dropped; to change the reported type, typeValue itself must be
            // changed.
            set {
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(IntConverter), new object[] { true })]
        [Validator(typeof(NullableIntRangeValidator), new object[] { true })]
        public int? period
        {
            get {
                return _period;
            }
            set {
                // All three bounds are passed as null, so this setter gives the validator no
                // minimum, maximum or step.
                int? minimum = default(int?);
                int? maximum = default(int?);
                int? step = default(int?);
                value = new NullableIntRangeValidator(true, minimum, maximum, step, false).validate(value, null, this);
                if (_period != value) _period = value;
            }
        }

        public TimePeriodOption(System.Nullable<System.Text.Json.JsonElement> json = null, System.Nullable<bool> isRawOptions = null) : base(
                        default(System.Nullable<System.Text.Json.JsonElement>), isRawOptions
        )
        {
            // Set before the JSON is applied; even a JSON type entry cannot change it through the
            // type setter.
            typeValue = "trendline";
            _period = default(int?);
            if (json.HasValue) JsonHelper.ApplyStrictOptions<TimePeriodOption>(this, json, isRawOptions);
        }
    }
}
