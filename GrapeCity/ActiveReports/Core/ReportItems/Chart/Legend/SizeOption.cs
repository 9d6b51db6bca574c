/*
 * Holds a nullable width and height, both null by default. Each setter routes the incoming value
 * through a NullableDoubleValidator built with 0 and null, where RadiusOption2's validator gets 0
 * and 1, matching its attribute's arguments. Each passes its own looked-up resource string, then
 * stores the validated result if it differs from the current value.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SizeOption : OptionBase, ISizeOption, IChartOption
    {
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { true, 0 })]
        public double? width
        {
            get
            {
                return _width;
            }
            set
            {
                // Validation runs before the equality check, so the stored width is always a value
                // that validate returned. Null compared with null is equal and ends the setter.
                value = new NullableDoubleValidator(true, 0, null, false, false, false, false).validate(value, ResourceStrings.LookupString("", 62848), this);
                if (_width == value)
                    return;
                _width = value;
            }
        }
        private double? _width;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { true, 0 })]
        public double? height
        {
            get
            {
                return _height;
            }
            set
            {
                // Height follows the same flow as width, with its own resource entry.
                value = new NullableDoubleValidator(true, 0, null, false, false, false, false).validate(value, ResourceStrings.LookupString("", 60369), this);
                if (_height == value)
                    return;
                _height = value;
            }
        }
        private double? _height;

        public SizeOption(JsonElement? raw = null, bool? strictMode = null) : base(null, strictMode)
        {
            _width = null;
            _height = null;
            if (raw != null)
            {
                JsonHelper.ApplyStrictOptions(this, raw, strictMode);
            }
        }
    }
}
