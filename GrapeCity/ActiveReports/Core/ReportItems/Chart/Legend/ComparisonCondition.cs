/*
 * Extends the shared condition with a comparison value and an optional ignoreCase flag. Both start
 * out null, and a JSON element, if given, is applied after those defaults are set.
 */
using System;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ComparisonCondition : AbstractCondition, IFilterValue, IFilterCondition, IFieldRef, IChartOption, IIgnoreCase {
        private ChartValue _value;
        /// <summary>
        /// Null means the flag was never set, which is distinct from an explicit false.
        /// </summary>
        private bool? _ignoreCase;

        [Converter(typeof(PointConverter), new object[] { true })]
        public ChartValue value
        {
            get {
                return _value;
            }
            set {
                if(_value != value)_value = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(BoolConverter), new object[] { true })]
        public bool? ignoreCase
        {
            get {
                return _ignoreCase;
            }
            set {
                // Nullable equality is lifted: null equals null but not false. Setting null over
                // false therefore stores the null, while setting false over false leaves the field
                // as it is.
                bool? current = _ignoreCase;
                bool? incoming = value;
                if(!(current == incoming)) _ignoreCase = value;
            }
        }

        public ComparisonCondition(System.Nullable<System.Text.Json.JsonElement> json = null, System.Nullable<bool> isRawOptions = null) : base(
                            default(System.Nullable<System.Text.Json.JsonElement>), isRawOptions
        )
        {
            // Only the fields of this class are reset here; operate is reset by the
            // AbstractCondition constructor that runs first.
            _value = null;
            _ignoreCase = default(bool?);
            if (json.HasValue) JsonHelper.ApplyStrictOptions<ComparisonCondition>(this, json, isRawOptions);
        }
    }
}
