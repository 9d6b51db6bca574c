/*
 * Lists plot names for a row-and-column layout along with a layout mode string. plots starts as an
 * empty list rather than null, and each assignment to it passes through a validator whose result
 * is stored. layoutMode is stored as given, and any JSON is applied after both defaults.
 */
using GrapeCity.Expressions;
using GrapeCity.Expressions.Mapping;
using System;
using System.Text.Json;
using System.Collections.Generic;
using System.Drawing.Design;
using System.ComponentModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Variable members of rows and columns for layout.
    /// </summary>
    internal class LayoutPlotsOptions : OptionBase, ILayoutPlots, IChartOption
    {
        private System.Collections.Generic.List<string> plotsValue;

        private string layoutModeValue;

        /// <summary>
        /// Member name.
        /// </summary>
        [ConverterAttribute(typeof(StringListConverter), new object[] { true })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringListConverter2), new object[] { true, "," })]
        [ValidatorAttribute(typeof(NonBlankStringListFilter), new object[] { false })]
        public System.Collections.Generic.List<string> plots
        {
            get
            {
                return plotsValue;
            }

            set
            {
                // The validator's output replaces value, so the stored list is whatever it
                // returns, which need not be the list the caller passed.
                value = new NonBlankStringListFilter(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 57755), this);
                if (plotsValue != value)
                {
                    plotsValue = value;
                }
            }
        }

        /// <summary>
        /// Varible orientation layout mode.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public string layoutMode
        {
            get
            {
                return layoutModeValue;
            }

            set
            {
                // Skips only when a non-null current value equals the new one; when the current
                // value is null the assignment always runs, and assigning null again leaves the
                // field null.
                if (layoutModeValue != null && layoutModeValue == value)
                {
                    return;
                }

                layoutModeValue = value;
            }
        }

        public LayoutPlotsOptions(System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>)) : base(default(System.Nullable<System.Text.Json.JsonElement>), strictMode)
        {
            // Starts as an empty list, so with no JSON and no assignment plots is empty rather
            // than null.
            plotsValue = new System.Collections.Generic.List<string>();
            layoutModeValue = null;
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<LayoutPlotsOptions>(this, json, strictMode);
            }
        }
    }
}
