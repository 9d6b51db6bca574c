/*
 * Holds an error amount as two optional doubles, negative and positive, and serves as an
 * IErrorValue, the item type of the errorValues list in ErrorBarOptions. Neither setter validates,
 * so any double, including a negative number, NaN or infinity, is stored as given, and null marks
 * a side as absent. Both fields start as null and are then overwritten by an optional JSON
 * element.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ErrorRangeOptions : global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.OptionBase, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IErrorValue, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartOption
    {
        private double? negativeValue;

        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleConverter), new object[] { true })]
        public double? negative
        {
            get
            {
                return this.negativeValue;
            }

            set
            {
                var __value = value;
                // Lifted comparison: two nulls are equal, while NaN is unequal to itself, so
                // assigning NaN always rewrites the field.
                if (this.negativeValue != __value)
                {
                    this.negativeValue = __value;
                }
            }
        }

        private double? positiveValue;

        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DoubleConverter), new object[] { true })]
        public double? positive
        {
            get
            {
                return this.positiveValue;
            }

            set
            {
                var __value = value;
                // Same rule as negative: the field changes only when the new value differs under
                // lifted comparison.
                if (this.positiveValue != __value)
                {
                    this.positiveValue = __value;
                }
            }
        }

        /// <summary>
        /// Initializes new instance of type ErrorRangeOptions
        /// </summary>
        public ErrorRangeOptions(global::System.Text.Json.JsonElement? _json = null, bool? _isValueType = null)
            : base(default(global::System.Text.Json.JsonElement?), _isValueType)
        {
            this.positiveValue = default(double?);
            this.negativeValue = default(double?);
            // The base receives no JSON; _json is applied here after both fields are null, so the
            // values it sets are kept.
            if (_json.HasValue)
            {
                global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyStrictOptions<ErrorRangeOptions>(this, _json, _isValueType);
            }
        }
    }
}
