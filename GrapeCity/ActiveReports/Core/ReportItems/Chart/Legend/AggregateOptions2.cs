/*
 * Holds an optional aggregate choice and a sort setting for a chart field label, both starting
 * null. The constructor clears both fields. Only when a JSON element is supplied does it pass the
 * instance, the JSON and the strict flag to JsonHelper.ApplyStrictOptions.
 */
using System.Collections.Generic;
using System.Text.Json;
using System.Text.Json.Serialization;
using GrapeCity.ActiveReports.Core.ReportItems;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AggregateOptions2 : FieldLabelOptions, IAggregateSort, IFieldRef, IChartOption
    {
        /// <summary>
        /// Null means no aggregate is chosen, which is the state left when no JSON is given.
        /// </summary>
        private Aggregate? _aggregate;

        private SortOption _sort;

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(EnumConverter2), new object[]
        {
            true,
            typeof(Aggregate)
        })]
        [ConverterAttribute(typeof(EnumConverter), new object[]
        {
            true,
            typeof(Aggregate)
        })]
        public Aggregate? aggregate
        {
            get
            {
                return this._aggregate;
            }
            set
            {
                Aggregate? aggregate = this._aggregate;
                Aggregate? incoming = value;
                // Nullable equality written out: the values match only when both GetValueOrDefault
                // results are equal and both sides agree on being null. For example, a stored null
                // against an incoming default(Aggregate) gives equal defaults but differs in
                // null-ness, so the new value is stored.
                if (!((aggregate.GetValueOrDefault() == incoming.GetValueOrDefault()) & (aggregate != null == (incoming != null))))
                {
                    this._aggregate = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(AceObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(OrderTypeConverter2), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(OrderTypeConverter), new object[]
        {
            true
        })]
        public SortOption SortSettings
        {
            get
            {
                return this._sort;
            }
            set
            {
                // Compared by reference, so an equal but distinct SortOption instance still
                // replaces the stored one.
                if (!ReferenceEquals(this._sort, value))
                {
                    this._sort = value;
                }
            }
        }

        /// <summary>
        /// The base gets null rather than the JSON. The JSON is applied at the end of this body,
        /// after the resets below, so those resets cannot clear values read from it.
        /// </summary>
        public AggregateOptions2(JsonElement? json = null, bool? strict = null) : base(null, strict)
        {
            this._aggregate = null;
            this._sort = null;
            int skip;
            if (json != null)
            {
                skip = 0;
            }
            else
            {
                skip = 1;
            }
            // skip is 0 only when json was supplied.
            if (skip == 0)
            {
                JsonHelper.ApplyStrictOptions<AggregateOptions2>(this, json, strict);
            }
        }
    }
}
