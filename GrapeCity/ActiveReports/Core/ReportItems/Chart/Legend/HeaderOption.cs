/*
 * Holds one legend header flag, showHeader, which defaults to false. When a JSON element is
 * supplied, the constructor passes it to JsonHelper.ApplyStrictOptions after that default is set.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class HeaderOption : OptionBase, IHeaderOption, IChartOption
    {
        [Converter(typeof(ObjectConverter), new object[] { true, false })]
        [Converter(typeof(BoolConverter), new object[] { true })]
        public bool showHeader
        {
            get
            {
                return _showHeader;
            }
            set
            {
                if (value == _showHeader)
                    return;
                _showHeader = value;
            }
        }
        private bool _showHeader;

        public HeaderOption(JsonElement? raw = null, bool? strictMode = null) : base(null, strictMode)
        {
            _showHeader = false;
            // With no raw element the default stands. Applying raw only after the default is
            // written keeps the values it writes from being overwritten.
            if (raw != null)
            {
                JsonHelper.ApplyStrictOptions(this, raw, strictMode);
            }
        }
    }
}
