/*
 * Holds five strings for a high-low (OHLC) series, High, Low, Open, close and X, all null until
 * set or read from JSON. The setters skip the assignment when the new string equals the stored
 * one, and Low does so only once _low is non-null. String == compares contents, so an equal string
 * from another source is not stored again. The constructor clears all five, then applies the raw
 * element only if one was supplied.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OhlcDataOption : OptionBase, IHighLowValues, IChartOption
    {
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        public string High
        {
            get
            {
                return _high;
            }
            set
            {
                // Equal contents end the setter: setting High to "hi" twice stores it once.
                if (value == _high)
                    return;
                _high = value;
            }
        }
        private string _high;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        public string Low
        {
            get
            {
                return _low;
            }
            set
            {
                // With _low null the comparison is bypassed, so assigning null to a null Low
                // writes null again; any other value is stored as usual.
                if (_low != null && value == _low)
                    return;
                _low = value;
            }
        }
        private string _low;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        public string Open
        {
            get
            {
                return _open;
            }
            set
            {
                if (value == _open)
                    return;
                _open = value;
            }
        }
        private string _open;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        public string close
        {
            get
            {
                return _close;
            }
            set
            {
                if (value == _close)
                    return;
                _close = value;
            }
        }
        private string _close;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        public string X
        {
            get
            {
                return _x;
            }
            set
            {
                if (value == _x)
                    return;
                _x = value;
            }
        }
        private string _x;

        public OhlcDataOption(JsonElement? raw = null, bool? strictMode = null) : base(null, strictMode)
        {
            _high = null;
            _low = null;
            _open = null;
            _close = null;
            _x = null;
            // The defaults are written first, so the values the raw element supplies are the ones
            // that remain.
            if (raw != null)
            {
                JsonHelper.ApplyStrictOptions(this, raw, strictMode);
            }
        }
    }
}
