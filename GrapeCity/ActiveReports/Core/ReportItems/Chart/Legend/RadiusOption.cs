/*
 * Holds one optional radius value, which passes through NullableDoubleValidator on every set and
 * can also be read from a JSON element given to the constructor.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RadiusOption : OptionBase, IRadiusOption, IChartOption
    {
        private double? radiusValue;
        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [Converter(typeof(DoubleConverter), new object[]
        {
            true
        })]
        [Validator(typeof(NullableDoubleValidator), new object[]
        {
            true,
            0,
            1,
            true
        })]
        public double? radius
        {
            get
            {
                return radiusValue;
            }

            set
            {
                // The validator gets 0 and 1 where width gets 0 and null, then true, matching the
                // attribute above. The stored value is whatever validate returns, so any range
                // handling happens before the comparison with the current radius.
                value = new NullableDoubleValidator(true, 0, 1, true, false, false, false).validate(value, ResourceStrings.LookupString("816", 58796), this);
                if (radiusValue != value)
                {
                    radiusValue = value;
                }
            }
        }

        public RadiusOption(global::System.Nullable<global::System.Text.Json.JsonElement> _source = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> _strictMode = default(global::System.Nullable<bool>)) : base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), _strictMode)
        {
            // Radius starts as null, and a JSON source, when given, is applied only after this
            // default so its value is kept.
            radiusValue = default(global::System.Nullable<double>);
            if (_source.HasValue) JsonHelper.ApplyStrictOptions(this, _source, _strictMode);
        }
    }
}
