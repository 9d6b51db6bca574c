/*
 * Donut option holding a single spacing number, given a default in the constructor and optionally
 * overwritten from a JSON element.
 */
using System;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SpacingOptions : OptionBase, DonutOptions, IChartOption
    {
        private double _space;

        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double space
        {
            get { return _space; }
            set
            {
                if (_space != value)
                {
                    _space = value;
                }
            }
        }
        public SpacingOptions(System.Nullable<JsonElement> element = default(System.Nullable<JsonElement>), bool? strictMode = default(bool?)) : base((System.Nullable<System.Text.Json.JsonElement>)default, strictMode)
        {
            // The default is written to the field directly rather than through the setter. It is
            // set before ApplyStrictOptions, so a space value in the element replaces it.
            this._space = EmbeddedArrays.GetDouble(0);
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<SpacingOptions>(this, element, strictMode);
            }
        }
    }
}
