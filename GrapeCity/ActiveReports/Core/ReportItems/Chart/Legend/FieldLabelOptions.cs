/*
 * Pairs a data field name with a display label, both plain strings, as an IFieldRef. Neither
 * setter trims, validates or rejects anything, so empty or null strings are stored as given, and
 * both fields start as null. An optional JSON element is applied after those nulls are set, so
 * values it provides are kept.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Options for a data field and its label
    /// </summary>
    internal class FieldLabelOptions : global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.OptionBase, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IFieldRef, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartOption
    {
        private string fieldName;

        /// <summary>
        /// Gets or sets the name of the field
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringConverter), new object[] { true })]
        public string @field
        {
            get
            {
                return this.fieldName;
            }

            set
            {
                var __value = value;
                // String != compares contents, so assigning an equal string from another source
                // keeps the existing instance.
                if (this.fieldName != __value)
                {
                    this.fieldName = __value;
                }
            }
        }

        private string labelText;

        /// <summary>
        /// Gets or sets the label of the field
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringConverter), new object[] { true })]
        public string label
        {
            get
            {
                return this.labelText;
            }

            set
            {
                var __value = value;
                // Content comparison as for field; null and an empty string count as different.
                if (this.labelText != __value)
                {
                    this.labelText = __value;
                }
            }
        }

        /// <summary>
        /// Initializes new instance of type FieldLabelOptions
        /// </summary>
        public FieldLabelOptions(global::System.Text.Json.JsonElement? _json = null, bool? _isValueType = null)
            : base(default(global::System.Text.Json.JsonElement?), _isValueType)
        {
            this.fieldName = null;
            this.labelText = null;
            // _json is used only here, after both defaults, because the base constructor is handed
            // default(JsonElement?) instead.
            if (_json.HasValue)
            {
                global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyStrictOptions<FieldLabelOptions>(this, _json, _isValueType);
            }
        }
    }
}
