/*
 * Adds an optional aggregate and an alias to the field-label options it inherits, for a plotted
 * value used in text. Both start unset, with aggregate null and alias null, and the constructor
 * applies any JSON only after resetting them. Neither setter runs a validator.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.Expressions;
using GrapeCity.Expressions.Mapping;
using System;
using System.Text.Json;
using System.Collections.Generic;
using System.Drawing.Design;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// plot value.
    /// </summary>
    internal class TextEncoding : FieldLabelOptions, IAliasAggregate, IFieldRef, IChartOption
    {
        private System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregateValue;

        private string aliasValue;

        /// <summary>
        /// Chart plot value Aggregate.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.Aggregate) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.Aggregate) })]
        public System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate
        {
            get
            {
                return aggregateValue;
            }

            set
            {
                // Returns early only when both the stored and the new aggregate have values and
                // those values are equal; assigning null always goes through, and so does any
                // assignment while the stored value is null.
                if (aggregateValue.HasValue
                    && aggregateValue.GetValueOrDefault() == value.GetValueOrDefault()
                    && value.HasValue)
                {
                    return;
                }

                aggregateValue = value;
            }
        }

        /// <summary>
        /// The alias of the chart plot value.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public string alias
        {
            get
            {
                return aliasValue;
            }

            set
            {
                // String != compares contents, so an equal alias leaves the field unchanged, and
                // null clears it.
                if (aliasValue != value)
                {
                    aliasValue = value;
                }
            }
        }

        /// <summary>
        /// The base constructor receives no JSON; it is applied after the two resets so that the
        /// resets cannot erase JSON values.
        /// </summary>
        public TextEncoding(System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>)) : base(default(System.Nullable<System.Text.Json.JsonElement>), strictMode)
        {
            aggregateValue = default(System.Nullable<GrapeCity.DataVisualization.Options.Aggregate>);
            aliasValue = null;
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<TextEncoding>(this, json, strictMode);
            }
        }
    }
}
