/*
 * Describes a measure as a range: bounds for the field and for the label, an optional aggregate, a
 * flag for excluding nulls and an optional filter condition. The field and label setters normalize
 * their input differently. field drops a bounds object that lacks either end, while label replaces
 * null with an empty BoundsOption. The constructor sets every value to null or false and then
 * applies a JSON source if one is given.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RangeAggregateOption : EmptyOptions, MeasureEncoding, ChartAxis2, IChartOption
    {
        private IRangeBounds fieldValue;
        private IRangeBounds labelValue;
        private global::GrapeCity.DataVisualization.Options.Aggregate? aggregateValue;
        private bool excludeNullsValue;
        private IFilterCondition filterValue;
        [Converter(typeof(ObjectConverter), new object[]
        {
            false
        }), Converter(typeof(ElementConverter), new object[]
        {
            false,
            "_RangeFieldOption"
        })]
        public IRangeBounds field
        {
            get
            {
                return fieldValue;
            }

            set
            {
                if (fieldValue != value)
                {
                    // A bounds object missing either end is not kept: for example, lower set to 0
                    // with upper null leaves field null. The object is assigned first and cleared
                    // right after, so only complete bounds or null remain stored.
                    fieldValue = value;
                    if (value != null)
                    {
                        if (value.upper == null || value.lower == null) fieldValue = null;
                    }
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[]
        {
            false
        }), Converter(typeof(ElementConverter), new object[]
        {
            false,
            "_RangeFieldOption"
        })]
        public IRangeBounds label
        {
            get
            {
                return labelValue;
            }

            set
            {
                if (labelValue != value)
                {
                    // When a label is already held, setting null stores a new BoundsOption with
                    // both ends null instead. When the stored label is already null, null equals
                    // null, the check fails and it stays null.
                    if (value == null) value = new BoundsOption(default(global::System.Nullable<global::System.Text.Json.JsonElement>), default(global::System.Nullable<bool>));
                    labelValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [Converter(typeof(EnumConverter2), new object[]
        {
            true,
            typeof(GrapeCity.DataVisualization.Options.Aggregate)
        })]
        [Converter(typeof(EnumConverter), new object[]
        {
            true,
            typeof(GrapeCity.DataVisualization.Options.Aggregate)
        })]
        public global::GrapeCity.DataVisualization.Options.Aggregate? aggregate
        {
            get
            {
                return aggregateValue;
            }

            set
            {
                // Any value, including null, ends up stored; the check only skips the assignment
                // when the same non-null aggregate is already held.
                if (!aggregateValue.HasValue || aggregateValue != value)
                {
                    aggregateValue = value;
                }
            }
        }

        [Converter(typeof(BoolConverter), new object[]
        {
            true
        })]
        public bool excludeNulls
        {
            get
            {
                return excludeNullsValue;
            }

            set
            {
                // excludeNulls starts as false and is only changed when the new flag differs.
                if (excludeNullsValue != value)
                {
                    excludeNullsValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [Converter(typeof(ChoiceConverter), new object[]
        {
            true
        })]
        public IFilterCondition filter
        {
            get
            {
                return filterValue;
            }

            set
            {
                if (filterValue != value)
                {
                    filterValue = value;
                }
            }
        }

        /// <summary>
        /// The base gets no source. Every field is given its default first (null, or false for
        /// excludeNulls), and the JSON source, when present, is applied afterwards so its values
        /// win.
        /// </summary>
        public RangeAggregateOption(global::System.Nullable<global::System.Text.Json.JsonElement> _source = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> _strictMode = default(global::System.Nullable<bool>)) : base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), _strictMode)
        {
            fieldValue = null;
            filterValue = null;
            aggregateValue = default(global::System.Nullable<global::GrapeCity.DataVisualization.Options.Aggregate>);
            labelValue = null;
            excludeNullsValue = false;
            if (_source.HasValue) JsonHelper.ApplyStrictOptions(this, _source, _strictMode);
        }
    }
}
