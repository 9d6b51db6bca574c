/*
 * Carries one nullable radius whose setter first passes the value through a
 * NullableDoubleValidator. The validator is built with the same leading arguments, 0 and 1, as the
 * Validator attribute, and the setter stores whatever validate returns. The radius starts null and
 * may be filled from JSON.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RadiusOption2 : OptionBase, IRadiusOption2, IChartOption
    {
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { true, 0, 1, true })]
        public double? radius
        {
            get
            {
                return _radius;
            }
            set
            {
                value = new NullableDoubleValidator(true, 0, 1, true, false, false, false)
                .validate(value, ResourceStrings.LookupString("", 61941), this);
                // The comparison uses the validated value, so a result equal to the current radius
                // leaves the field untouched.
                if (_radius == value)
                    return;
                _radius = value;
            }
        }
        private double? _radius;

        public RadiusOption2(JsonElement? raw = null, bool? strictMode = null) : base(null, strictMode)
        {
            _radius = null;
            if (raw != null)
            {
                JsonHelper.ApplyStrictOptions(this, raw, strictMode);
            }
        }
    }
}
