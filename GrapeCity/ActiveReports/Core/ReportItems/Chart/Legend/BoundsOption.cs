/*
 * Holds a lower and an upper bound, both as strings, for a chart range. They are set through the
 * properties or, when a JSON element is passed to the constructor, by
 * JsonHelper.ApplyStrictOptions. Both bounds start as null. RangeAggregateOption uses an instance
 * with both ends null as the label it stores in place of null.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BoundsOption : OptionBase, IRangeBounds, IChartOption
    {
        private string lowerValue;
        private string upperValue;
        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [Converter(typeof(StringConverter), new object[]
        {
            true
        })]
        public string lower
        {
            get
            {
                return lowerValue;
            }

            set
            {
                // Any new value, including null, ends up stored: the check only skips the
                // assignment when an equal non-null string is already held.
                if (lowerValue == null || lowerValue != value)
                {
                    lowerValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [Converter(typeof(StringConverter), new object[]
        {
            true
        })]
        public string upper
        {
            get
            {
                return upperValue;
            }

            set
            {
                // Same rule as lower: the value is skipped only when the same non-null string is
                // already held.
                if (upperValue == null || upperValue != value)
                {
                    upperValue = value;
                }
            }
        }

        /// <summary>
        /// The base gets no source, so nothing is read from JSON during base construction. Both
        /// bounds are reset to null first and only then is the source applied, so values from JSON
        /// are not overwritten by these defaults.
        /// </summary>
        public BoundsOption(global::System.Nullable<global::System.Text.Json.JsonElement> _source = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> _strictMode = default(global::System.Nullable<bool>)) : base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), _strictMode)
        {
            lowerValue = null;
            upperValue = null;
            if (_source.HasValue) JsonHelper.ApplyStrictOptions(this, _source, _strictMode);
        }
    }
}
