/*
 * Holds a date axis unit: an optional numeric value and an optional date mode, both null until set
 * directly or read from JSON. The value setter passes input through a PositiveNumberValidator and
 * stores its result. The date mode is stored as given.
 */
using System.Text.Json;
using System.Text.Json.Serialization;
using GrapeCity.ActiveReports.Core.ReportItems;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DateAxisOptions : OptionBase, IAxisUnit, IChartOption
    {
        private double? _value;

        private DateMode? _dateMode;

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(DoubleConverter), new object[]
        {
            true
        })]
        [ValidatorAttribute(typeof(PositiveNumberValidator), new object[]
        {
            true
        })]
        public double? value
        {
            get
            {
                return this._value;
            }
            set
            {
                // Whatever validate returns is stored. The validator here and the attribute above
                // both take true as their argument, so a change to one should be matched in the
                // other.
                value = new PositiveNumberValidator(true).validate(value, ResourceStrings.LookupString("&DPwd*{'.!z(2", 61796), this);
                // Lifted comparison: null to null is no change, null to 2.0 is a change, and 2.0
                // to 2.0 skips the store.
                if (this._value != value)
                {
                    this._value = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(EnumConverter2), new object[]
        {
            true,
            typeof(DateMode)
        })]
        [ConverterAttribute(typeof(EnumConverter), new object[]
        {
            true,
            typeof(DateMode)
        })]
        public DateMode? dateMode
        {
            get
            {
                return this._dateMode;
            }
            set
            {
                if (this._dateMode != value)
                {
                    this._dateMode = value;
                }
            }
        }

        /// <summary>
        /// The base receives null. Any JSON is applied only after both fields are cleared, so the
        /// clearing cannot undo it.
        /// </summary>
        public DateAxisOptions(JsonElement? json = null, bool? strict = null) : base(null, strict)
        {
            this._value = null;
            this._dateMode = null;
            int skip;
            if (json != null)
            {
                skip = 0;
            }
            else
            {
                skip = 1;
            }
            if (skip == 0)
            {
                JsonHelper.ApplyStrictOptions<DateAxisOptions>(this, json, strict);
            }
        }
    }
}
