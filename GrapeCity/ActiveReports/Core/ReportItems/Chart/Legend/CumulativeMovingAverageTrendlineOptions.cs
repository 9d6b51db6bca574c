/*
 * Configures a cumulative moving average trendline: a type string fixed at construction and an
 * optional window size named period. The type is written directly to the field in the constructor
 * and the overridden setter ignores assignments, so neither callers nor JSON can change it. period
 * is passed through a numeric validator before storing, and any JSON is applied after both
 * defaults are set.
 */
using System;
using System.Text.Json;
using System.Collections.Generic;
using System.Drawing.Design;
using System.ComponentModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CumulativeMovingAverageTrendlineOptions : Trendline, IMovingAverage, IChartData, IStyled, IChartOption
    {
        private System.Nullable<double> periodValue;

        /// <summary>
        /// Component name or chart component identifier.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public override string type
        {
            get
            {
                // typeValue is inherited from Trendline; this class only fills it in its
                // constructor.
                return typeValue;
            }

            // Empty setter: assignments, including any from JSON, are dropped, so type keeps the
            // value set in the constructor.
            set
            {
            }
        }

        /// <summary>
        /// Indicates the size of the window.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(IntConverter), new object[] { true })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] { true, 2, null, false, true })]
        public System.Nullable<double> period
        {
            get
            {
                return periodValue;
            }

            set
            {
                // The validator is built from stored constants with a lower bound and without an
                // upper one; its return value replaces value, so what is stored is what validation
                // returns.
                value = new NullableDoubleValidator(EmbeddedArrays.GetInt(1) != 0, new System.Nullable<double>(EmbeddedArrays.GetInt(2)), default(System.Nullable<double>), EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 62054), this);
                // Treats two nullables as equal only when both the value and HasValue match; for
                // example, a stored null and a new 0 share GetValueOrDefault 0 but differ in
                // HasValue, so 0 is stored.
                if (!(periodValue.GetValueOrDefault() == value.GetValueOrDefault() && periodValue.HasValue == value.HasValue))
                {
                    periodValue = value;
                }
            }
        }

        public CumulativeMovingAverageTrendlineOptions(System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>)) : base(default(System.Nullable<System.Text.Json.JsonElement>), strictMode)
        {
            // Sets the backing field directly, because the public type setter would ignore the
            // assignment.
            typeValue = ResourceStrings.LookupString("", 60573);
            periodValue = default(System.Nullable<double>);
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<CumulativeMovingAverageTrendlineOptions>(this, json, strictMode);
            }
        }
    }
}
