/*
 * Extends the field label options with one type string that starts as null and can be filled from
 * a JSON element passed to the constructor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.Json;

    internal class ChartTypeOptions : FieldLabelOptions, ITypedField, IFieldRef, IChartOption
    {
        private string type_;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string type
        {
            get
            {
                return this.type_;
            }

            set
            {
                // String == compares ordinally, so values that differ only in case are still
                // stored. When the field is null, any value, null included, is written.
                if (this.type_ is null || !(this.type_ == value))
                {
                    this.type_ = value;
                }
            }
        }

        public ChartTypeOptions(JsonElement? element = null, bool? strict = null) : base(null, strict)
        {
            this.type_ = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ChartTypeOptions>(this, element, strict);
            }
        }
    }
}
