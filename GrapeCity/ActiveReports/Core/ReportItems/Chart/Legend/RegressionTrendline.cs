/*
 * Regression trendline option with a fixed type string, an order checked on every assignment, an
 * optional intercept and an optional forecast. It is built with defaults and then, if an element
 * is given, filled from JSON.
 */
using System;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RegressionTrendline : Trendline, IBarChartData, IChartData, IStyled, IChartOption
    {
        private double _order;

        private double? _intercept;

        private ForecastOption _forecast;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public override string type
        {
            // The setter ignores its input and the getter returns the typeValue chosen in the
            // constructor, so the type cannot be changed from JSON or by callers.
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
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double? intercept
        {
            // intercept starts as null. The lifted != treats null and a number as different, so
            // clearing it back to null takes effect.
            get { return _intercept; }
            set
            {
                if (_intercept != value)
                {
                    _intercept = value;
                }
            }
        }
        [Converter(typeof(IntConverter), new object[] { true })]
        [Validator(typeof(DoubleValidator), new object[] { false, 2, 6, true, true })]
        public double order
        {
            get { return _order; }
            set
            {
                // value is replaced with the DoubleValidator's result before the comparison, so
                // what is stored is the validated value. The validator's limits and flags come
                // from EmbeddedArrays, and it receives this instance and a looked-up name.
                value = new DoubleValidator(EmbeddedArrays.GetInt(0) != 0, new double?((double)EmbeddedArrays.GetInt(2)), new double?((double)EmbeddedArrays.GetInt(17)), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(1) != 0).validate(value, ResourceStrings.LookupString("", 61867), this);
                if (_order != value)
                {
                    _order = value;
                }
            }
        }
        public RegressionTrendline(System.Nullable<JsonElement> element = default(System.Nullable<JsonElement>), bool? strictMode = default(bool?)) : base((System.Nullable<System.Text.Json.JsonElement>)default, strictMode)
        {
            this.typeValue = ResourceStrings.LookupString("", 59173);
            this._intercept = null;
            this._forecast = null;
            // _order is set straight to its default, bypassing the setter, so the default is not
            // run through the validator. typeValue and the defaults are set before the element is
            // applied.
            this._order = EmbeddedArrays.GetDouble(24);
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<RegressionTrendline>(this, element, strictMode);
            }
        }
    }
}
