/*
 * Trendline option with a fixed type string and an optional forecast setting, built empty or from
 * a JSON element.
 */
using System;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ForecastTrendline : Trendline, IForecastTrendline, IChartData, IStyled, IChartOption
    {
        private ForecastOption _forecast;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public override string type
        {
            // In effect type is read-only: the getter returns the typeValue set in the
            // constructor, and the setter discards anything assigned, including a type given in
            // the JSON.
            get
            {
                return this.typeValue;
            }

            set
            {
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TrendlineForecastOption" })]
        public ForecastOption forecast
        {
            get { return _forecast; }
            set
            {
                if ((object)_forecast != (object)value)
                {
                    _forecast = value;
                }
            }
        }
        public ForecastTrendline(System.Nullable<JsonElement> element = default(System.Nullable<JsonElement>), bool? strictMode = default(bool?)) : base((System.Nullable<System.Text.Json.JsonElement>)default, strictMode)
        {
            // typeValue is set before ApplyStrictOptions runs, so the type is in place when the
            // element is read; _forecast starts null.
            this.typeValue = ResourceStrings.LookupString("", 63117);
            this._forecast = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ForecastTrendline>(this, element, strictMode);
            }
        }
    }
}
