/*
 * Wraps one raw chart value with its key list and optional per-aggregate token values, and gives a
 * numeric reading of it. _value returns the override set by _updatevalue when there is one,
 * otherwise it converts the raw value on each call. _getTokenValue looks up a token under the
 * aggregate's name.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
using System.Numerics;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataValue2 : IDimensionValue
    {
        /// <summary>
        /// When it has a value, _value returns it instead of converting the raw value; passing null
        /// to _updatevalue brings back the converted raw value.
        /// </summary>
        private double? updatedValue;
        /// <summary>
        /// Keys have the form "aggregate:token" and the dictionary may be null.
        /// </summary>
        private BucketDictionary<string, ChartValue> tokenValues;
        private ChartValue raw;
        private List<ChartValue> keys;

        public ChartValue rawValue
        {
            get
            {
                return this.raw;
            }
            private set
            {
                this.raw = value;
            }
        }

        public List<ChartValue> Keys
        {
            get
            {
                return this.keys;
            }
            private set
            {
                this.keys = value;
            }
        }

        public ChartValue _getTokenValue(string token, Aggregate aggregate)
        {
            if (this.tokenValues != null)
            {
                // For example, token "x" with an aggregate whose string form is A gives the key
                // "A:x"; a missing dictionary or entry yields null.
                string key = OptionEnumConverters._toStringFromAggregate(aggregate) + ":" + token;
                ChartValue value = this.tokenValues._get(key);
                if (value != null)
                    return value;
            }
            return null;
        }

        public double? _value()
        {
            if (!this.updatedValue.HasValue)
                return this.ConvertToDouble(this.rawValue);
            return this.updatedValue;
        }

        public void _updatevalue(double? value)
        {
            this.updatedValue = value;
        }

        /// <summary>
        /// The checks run in order: empty gives null, a date gives its valueOf number, a special
        /// type gives 1.0 or 0.0 from ToBool, and anything else is cast to double.
        /// </summary>
        protected double? ConvertToDouble(ChartValue value)
        {
            if (ValueConverter2.IsEmptyType(value))
                return new double?();
            if (ValueConverter2.IsDateValue(value))
                return new double?(((ScriptDate)value).valueOf());
            if (ValueConverter2.IsSpecialType(value))
                return new double?(ValueConverter2.ToBool(value) ? 1.0 : 0.0);
            return (double?)value;
        }

        public DataValue2(ChartValue value, List<ChartValue> keys = null, BucketDictionary<string, ChartValue> tokenValues = null)
        {
            this.rawValue = value;
            // A null key list is replaced with a new empty one, so Keys is never null after
            // construction.
            this.Keys = keys != null ? keys : new List<ChartValue>();
            this.tokenValues = tokenValues;
        }
    }
}
