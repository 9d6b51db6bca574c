/*
 * Holds the options for one clustered bar point: a valueField string, a key item, a width limited
 * to 0..1, and a cluster string. All four start null. When JSON is passed,
 * JsonHelper.ApplyStrictOptions fills the instance using the strict flag. Width is the only setter
 * that filters its input, running it through a NullableDoubleValidator before storing it.
 */
using GrapeCity.ActiveReports.Core.ReportItems;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using System.Drawing;
using System.Text.Json;
using System.Text.Json.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ClusterPointOptions : OptionBase, IClusterBar, IChartOption
    {
        private string _valueField;

        private ChartValue _key;

        private double? _width;

        private string _cluster;

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(StringConverter), new object[]
        {
            true
        })]
        public string valueField
        {
            get
            {
                return this._valueField;
            }
            set
            {
                if (this._valueField != value)
                {
                    this._valueField = value;
                }
            }
        }

        /// <summary>
        /// Only a PointConverter is listed here, unlike the other three properties, which each also
        /// list ObjectConverter.
        /// </summary>
        [ConverterAttribute(typeof(PointConverter), new object[]
        {
            true
        })]
        public ChartValue KeyItem
        {
            get
            {
                return this._key;
            }
            set
            {
                if (this._key != value)
                {
                    this._key = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(DoubleConverter), new object[]
        {
            true
        })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
        {
            false,
            0,
            1,
            true
        })]
        public double? width
        {
            get
            {
                return this._width;
            }
            set
            {
                // The validator's return value, not the raw input, is what is compared and stored.
                // Its bounds 0.0 and 1.0 repeat those in the ValidatorAttribute above, so keep the
                // two in step when changing the range.
                value = new NullableDoubleValidator(false, new double?(0.0), new double?(1.0), true, false, false, false).validate(value, ResourceStrings.LookupString("&DPwd*{'.!z(2", 59230), this);
                // Lifted comparison: null against null counts as unchanged, while null against 0.5
                // counts as a change and is stored.
                if (this._width != value)
                {
                    this._width = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(StringConverter), new object[]
        {
            true
        })]
        public string cluster
        {
            get
            {
                return this._cluster;
            }
            set
            {
                if (this._cluster != value)
                {
                    this._cluster = value;
                }
            }
        }

        public ClusterPointOptions(JsonElement? json = null, bool? strict = null) : base(null, strict)
        {
            this._valueField = null;
            this._key = null;
            this._width = null;
            this._cluster = null;
            int skip;
            if (json != null)
            {
                skip = 0;
            }
            else
            {
                skip = 1;
            }
            // The JSON is applied after all four fields are reset, so the resets cannot overwrite
            // values read from it. With a null json, every property stays null.
            if (skip == 0)
            {
                JsonHelper.ApplyStrictOptions<ClusterPointOptions>(this, json, strict);
            }
        }
    }
}
