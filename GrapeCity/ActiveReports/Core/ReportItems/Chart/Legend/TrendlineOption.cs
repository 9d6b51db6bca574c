/*
 * Defines a trendline option of the fixed kind "custom" with an optional intercept and a forecast
 * sub-option. Assigning type has no effect, because the getter returns the inherited typeValue set
 * by the constructor. The intercept setter stores whatever a NullableDoubleEqualityValidator
 * returns. The forecast setter stores its value without validation.
 */
using System;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineOption : Trendline, ILinearTrend, IChartData, IStyled, IChartOption {
        private double? _intercept;
        private ForecastOption _forecast;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public override string type
        {
            get {
                return typeValue;
            }
            // Assignments are discarded; the reported type comes only from typeValue.
            set {
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TrendlineForecastOption" })]
        public ForecastOption forecast
        {
            get => _forecast;
            set
            {
                if (_forecast != value) _forecast = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleEqualityValidator), new object[] { true })]
        public double? intercept
        {
            get {
                return _intercept;
            }
            set {
                value = new NullableDoubleEqualityValidator(true).validate(value, null, this);
                // Lifted comparison on double?: changing null to a number or a number to null
                // stores the new value, and an equal number is skipped.
                if(_intercept != value) _intercept = value;
            }
        }

        public TrendlineOption(System.Nullable<System.Text.Json.JsonElement> json = null, System.Nullable<bool> isRawOptions = null) : base(
                        default(System.Nullable<System.Text.Json.JsonElement>), isRawOptions
        )
        {
            // Set before the JSON is applied, so no JSON entry can replace it through type.
            typeValue = "custom";
            _forecast = null;
            // Null leaves the intercept unset, which is distinct from an explicit 0.
            _intercept = default(double?);
            if(json.HasValue) JsonHelper.ApplyStrictOptions<TrendlineOption>(this, json, isRawOptions);
        }
    }
}
