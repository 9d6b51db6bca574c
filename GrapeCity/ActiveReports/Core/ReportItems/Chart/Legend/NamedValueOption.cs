/*
 * Pairs a type string with a value string as an IValueFormat. Through clone it can also produce a
 * new instance with the same settings. Both strings start null and are filled from a JSON element
 * when one is given.
 */
using System;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class NamedValueOption : OptionBase, IValueFormat, IChartOption, ICloneable<IValueFormat> {
        private string _type;
        private string _value;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string type
        {
            get
            {
                return _type;
            }
            set
            {
                if (_type != value) _type = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string value
        {
            get
            {
                return _value;
            }
            set
            {
                if (_value != value) _value = value;
            }
        }

        public NamedValueOption(System.Nullable<System.Text.Json.JsonElement> json = null, System.Nullable<bool> isRawOptions = null) : base(
                                default(System.Nullable<System.Text.Json.JsonElement>), isRawOptions
        )
        {
            _type = null;
            _value = null;
            if (json.HasValue) JsonHelper.ApplyStrictOptions<NamedValueOption>(this, json, isRawOptions);
        }

        /// <summary>
        /// The copy is built without JSON but with this instance's _strictMode, and it receives
        /// this instance's option() through _setOption. Both string fields are then written
        /// straight to its backing fields, skipping the setters. Strings are immutable, so a later
        /// change to one object's strings cannot alter the other's.
        /// </summary>
        public IValueFormat clone()
        {
            var _this = this;
            var copy = new NamedValueOption(default(System.Nullable<System.Text.Json.JsonElement>), _strictMode);
            copy._setOption(option());
            copy._type = _this._type;
            copy._value = _this._value;
            return copy;
        }
    }
}
