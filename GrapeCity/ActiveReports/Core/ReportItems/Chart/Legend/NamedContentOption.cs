/*
 * Pairs a Name with a content string as a DataShape option; both start null and are filled from
 * JSON when an element is given. clone builds a fresh instance with the same strict mode and
 * copies the base option state through _setOption(option()). It then copies both backing fields
 * directly, bypassing the setters.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class NamedContentOption : OptionBase, DataShape, IChartOption, ICloneable<DataShape>
    {
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string Name
        {
            get
            {
                return _name;
            }
            set
            {
                if (value == _name)
                    return;
                _name = value;
            }
        }
        private string _name;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string content
        {
            get
            {
                return _content;
            }
            set
            {
                // While _content is null the comparison is skipped and the value is always stored.
                // Once it is set, an equal string ends the setter early.
                if (_content != null && value == _content)
                    return;
                _content = value;
            }
        }
        private string _content;

        public NamedContentOption(JsonElement? raw = null, bool? strictMode = null) : base(null, strictMode)
        {
            _name = null;
            _content = null;
            if (raw != null)
            {
                JsonHelper.ApplyStrictOptions(this, raw, strictMode);
            }
        }

        public DataShape clone()
        {
            // The clone gets no raw JSON, so its state comes only from the copies that follow.
            var result = new NamedContentOption(null, _strictMode);
            result._setOption(option());
            result._name = _name;
            result._content = _content;
            return result;
        }
    }
}
