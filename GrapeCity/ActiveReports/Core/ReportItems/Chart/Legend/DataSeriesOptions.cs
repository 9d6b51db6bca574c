/*
 * Holds the settings of one chart data series as an option object filled from JSON: its name,
 * series type, raw values and date format strings. The constructor resets all four backing fields
 * to null. Only when a JSON element is given does it call JsonHelper.ApplyStrictOptions on this
 * instance. Each setter stores a new value only when it differs from the current one, and the Name
 * setter first passes the value through a DefaultLabelValidator.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Text.Json;

    internal class DataSeriesOptions : OptionBase,
                                       IDataSet,
                                       IChartOption
    {
        /// <summary>
        /// These backing fields stay null until a setter, or the JSON passed to the constructor,
        /// assigns them.
        /// </summary>
        string seriesName;
        string seriesTypeName;
        System.Collections.Generic.List<object> valueItems;
        System.Collections.Generic.List<string> dateFormatItems;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        [ValidatorAttribute(typeof(DefaultLabelValidator), new object[] { false, false })]
        public string Name
        {
            get
            {
                return this.seriesName;
            }

            set
            {
                // The validator runs before the equality check, so the value stored is whatever
                // the validator returns, not the raw input. Its second argument is a resource
                // string looked up by number, and this instance is passed as the third.
                value = new DefaultLabelValidator(false, false).validate(value, ResourceStrings.LookupString("", 58483), this);
                if (this.seriesName != value)
                {
                    this.seriesName = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public string SeriesType
        {
            get
            {
                return this.seriesTypeName;
            }

            set
            {
                if (this.seriesTypeName != value)
                {
                    this.seriesTypeName = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectListConverter), new object[] { false })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ObjectListConverter2), new object[] { false })]
        public System.Collections.Generic.List<object> values
        {
            get
            {
                return this.valueItems;
            }

            set
            {
                // The comparison is by reference. Assigning a different list with the same
                // contents still replaces the field, while changing the current list in place
                // never goes through this setter.
                if ((object)this.valueItems != (object)value)
                {
                    this.valueItems = value;
                }
            }
        }

        [ConverterAttribute(typeof(StringListConverter), new object[] { true })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringListConverter4), new object[] { true })]
        [ConverterAttribute(typeof(StringListConverter2), new object[] { true })]
        public System.Collections.Generic.List<string> dateFormats
        {
            get
            {
                return this.dateFormatItems;
            }

            set
            {
                if (this.dateFormatItems == null || (object)this.dateFormatItems != (object)value)
                {
                    this.dateFormatItems = value;
                }
            }
        }

        public DataSeriesOptions(System.Nullable<JsonElement> json = default(System.Nullable<JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>))
        : base(default(System.Nullable<JsonElement>), strictMode)
        {
            this.seriesName = default(string);
            this.seriesTypeName = default(string);
            this.valueItems = default(System.Collections.Generic.List<object>);
            this.dateFormatItems = default(System.Collections.Generic.List<string>);
            // With no element, all four properties stay null.
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<DataSeriesOptions>(this, json, strictMode);
            }
        }
    }
}
