/*
 * Holds the nullable settings for bar-style plots: four shape values, an overlap value, a list of
 * cluster-bar groups and a waterfall option, all starting as null. Each numeric setter passes the
 * incoming value through a NullableDoubleValidator and stores whatever the validator returns
 * rather than the raw input. The constructor sets every backing field to null before any JSON is
 * applied, so the values read from JSON are the ones that remain.
 */
using GrapeCity.ActiveReports.Core.Rdl.I.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.ReportItems.I;
using GrapeCity.ActiveReports.Core.Rdl.I;
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotBarOptions : OptionBase, IBarOptions, IChartOption
    {
        /// <summary>
        /// Backing field for bottomWidth; null until a value is set or read from JSON.
        /// </summary>
        private double? bottomWidthValue;
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? bottomWidth
        {
            get
            {
                return bottomWidthValue;
            }

            set
            {
                // The validated result replaces value, so the check and assignment below see the
                // validator's output. The string looked up by numeric id is handed to validate
                // together with this instance.
                value = new NullableDoubleValidator(false, 0.0, 1.0, true, false, false, false).validate(value, ResourceStrings.LookupString("", 62005), this);
                if (bottomWidthValue != value)
                {
                    bottomWidthValue = value;
                }
            }
        }

        private double? topWidthValue;
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? topWidth
        {
            get
            {
                return topWidthValue;
            }

            set
            {
                // As in bottomWidth, the stored value is the validator's result, not the caller's
                // argument.
                value = new NullableDoubleValidator(false, 0.0, 1.0, true, false, false, false).validate(value, ResourceStrings.LookupString("", 62065), this);
                if (topWidthValue != value)
                {
                    topWidthValue = value;
                }
            }
        }

        private double? neckHeightValue;
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? neckHeight
        {
            get
            {
                return neckHeightValue;
            }

            set
            {
                value = new NullableDoubleValidator(false, 0.0, 1.0, true, false, false, false).validate(value, ResourceStrings.LookupString("", 59534), this);
                if (neckHeightValue != value)
                {
                    neckHeightValue = value;
                }
            }
        }

        private double? widthValue;
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? width
        {
            get
            {
                return widthValue;
            }

            set
            {
                value = new NullableDoubleValidator(false, 0.0, 1.0, true, false, false, false).validate(value, ResourceStrings.LookupString("", 63383), this);
                if (widthValue != value)
                {
                    widthValue = value;
                }
            }
        }

        private double? overlapValue;
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, -1, 1, true })]
        public double? overlap
        {
            get
            {
                return overlapValue;
            }

            set
            {
                // The -1.0 lower bound in this setter matches the attribute above; if the range
                // changes, both places must change together.
                value = new NullableDoubleValidator(false, -1.0, 1.0, true, false, false, false).validate(value, ResourceStrings.LookupString("", 62892), this);
                if (overlapValue != value)
                {
                    overlapValue = value;
                }
            }
        }

        private List<IClusterBar> groupsValue;
        [Converter(typeof(NamedItemListConverter), new object[] { true, "_BarGroupOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_BarGroupOption" })]
        public List<IClusterBar> groups
        {
            get
            {
                return groupsValue;
            }

            set
            {
                // Only the reference is stored; the list is not copied, so later changes the
                // caller makes to the same list also show up through this property.
                if (!ReferenceEquals(groupsValue, value))
                {
                    groupsValue = value;
                }
            }
        }

        private WaterfallOption waterfallValue;
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_WaterfallOption" })]
        public WaterfallOption waterfall
        {
            get
            {
                return waterfallValue;
            }

            set
            {
                // Stored by reference, like groups; no validator is applied to this value.
                if (!ReferenceEquals(waterfallValue, value))
                {
                    waterfallValue = value;
                }
            }
        }

        /// <summary>
        /// Both parameters are optional, so calling with no arguments gives an instance with every
        /// property null.
        /// </summary>
        public PlotBarOptions(JsonElement? json = null, bool? strict = null)
            : base(null, strict)
        {
            bottomWidthValue = null;
            topWidthValue = null;
            neckHeightValue = null;
            widthValue = null;
            overlapValue = null;
            groupsValue = null;
            waterfallValue = null;
            // Without JSON, construction stops here and every property stays null.
            if (json.HasValue)
            {
                // Runs after the field resets, so none of the values it applies are then
                // overwritten with null.
                JsonHelper.ApplyStrictOptions<PlotBarOptions>(this, json, strict);
            }
        }
    }
}
