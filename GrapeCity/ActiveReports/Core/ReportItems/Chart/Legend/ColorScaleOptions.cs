/*
 * Holds the settings of a gradient color scale: an enabled flag, optional min, max and unit
 * numbers, and a palette of color strings. Each setter writes its field only when the new value
 * differs. The unit and palette setters first pass the value through a validator, and the
 * validator's result is what gets compared and stored. The constructor sets the defaults first and
 * then hands any supplied JSON element to JsonHelper.ApplyStrictOptions.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Text.Json;

    internal class ColorScaleOptions : OptionBase, IGradient, IChartOption
    {
        private bool enabled_;
        private double? min_;
        private double? max_;
        private double? unit_;
        private List<string> palette_;

        [Converter(typeof(BoolConverter), new object[] { false })]
        public bool enabled
        {
            get
            {
                return this.enabled_;
            }

            set
            {
                if (!(this.enabled_ == value))
                {
                    this.enabled_ = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double? min
        {
            get
            {
                return this.min_;
            }

            set
            {
                double? current = this.min_;
                double? next = value;
                // The write is skipped only when both the value and HasValue match. With current
                // null and next 0, GetValueOrDefault gives 0 for both, but HasValue differs, so 0
                // is stored. NaN never compares equal, so a NaN is always written.
                if (!(current.GetValueOrDefault() == next.GetValueOrDefault() && current.HasValue == next.HasValue))
                {
                    this.min_ = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double? max
        {
            get
            {
                return this.max_;
            }

            set
            {
                double? current = this.max_;
                double? next = value;
                if (!(current.GetValueOrDefault() == next.GetValueOrDefault() && current.HasValue == next.HasValue))
                {
                    this.max_ = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { true, 0, null })]
        public double? unit
        {
            get
            {
                return this.unit_;
            }

            set
            {
                // The validator is built with the arguments of the Validator attribute above plus
                // four false flags. Its return value replaces the input before the comparison.
                value = new NullableDoubleValidator(true, 0d, default(double?), false, false, false, false).validate(value, ResourceStrings.LookupString("", 61757), this);
                if (!(this.unit_.GetValueOrDefault() == value.GetValueOrDefault() && this.unit_.HasValue == value.HasValue))
                {
                    this.unit_ = value;
                }
            }
        }

        [Converter(typeof(StringListConverter3), new object[] { true })]
        [Converter(typeof(StringListConverter2), new object[] { true, "," })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Validator(typeof(ColorListValidator), new object[] { true })]
        public List<string> palette
        {
            get
            {
                return this.palette_;
            }

            set
            {
                value = new ColorListValidator(true).validate(value, ResourceStrings.LookupString("", 63358), this);
                // The comparison is by reference, so a new list with the same contents is still
                // stored, and changes made inside the current list are not seen here.
                if (!(ReferenceEquals(this.palette_, value)))
                {
                    this.palette_ = value;
                }
            }
        }

        public ColorScaleOptions(JsonElement? element = null, bool? strict = null) : base(null, strict)
        {
            // enabled starts true, while min, max, unit and palette all start null.
            this.enabled_ = true;
            this.min_ = null;
            this.max_ = null;
            this.unit_ = null;
            this.palette_ = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ColorScaleOptions>(this, element, strict);
            }
        }
    }
}
