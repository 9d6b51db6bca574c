/*
 * Holds an explicit list of step values as one kind of binning option, filled either through the
 * steps setter or from an optional JSON element passed to the constructor.
 */
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {

    internal class StepsOption : OptionBase, IBinning, IChartOption {

        private List<double>? _steps;

        /// <summary>
        /// Gets or sets a user-specified interval from the defined range.
        /// </summary>
        [Converter(typeof(DoubleListConverter), new object[] { true, true })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Validator(typeof(DoubleListValidator2), new object[] { false })]
        public List<double>? steps {
            get {
                return _steps;
            }
            set {
                // The setter stores the list DoubleListValidator2 returns, by reference, and swaps
                // the field only when that list is a different instance.
                value = new DoubleListValidator2(false)
                    .validate(value, "steps", this);
                if (!ReferenceEquals(_steps, value))
                    _steps = value;
            }
        }

        public StepsOption(JsonElement? json = null, bool? strictMode = null)
            : base(null, strictMode) {
            this._steps = null;
            if (json != null)
                JsonHelper.ApplyStrictOptions<StepsOption>(this, json, strictMode);
        }
    }
}
