/*
 * Carries only the padding of a coordinate system, stored as a PaddingOption that starts out null.
 * The constructor resets the field and then applies any JSON through
 * JsonHelper.ApplyStrictOptions.
 */
using System;
using System.Text.Json;
using System.Drawing.Design;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Options.
    /// </summary>
    internal class CoordinateSystemPaddingOptions : OptionBase, IPaddedItem, IChartOption
    {
        private PaddingOption paddingValue;

        /// <summary>
        /// CoordinateSystem Padding.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(PixelPercentageThicknessConverter), new object[] { false })]
        [ConverterAttribute(typeof(PaddingConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_CoordinateSystemPaddingOption", true })]
        public PaddingOption padding
        {
            get
            {
                return paddingValue;
            }

            set
            {
                // Reference comparison: a different PaddingOption instance, or null, replaces the
                // stored one; no validator runs.
                if (paddingValue != value)
                {
                    paddingValue = value;
                }
            }
        }

        /// <summary>
        /// The base constructor receives no JSON; it is applied after the padding reset so that the
        /// reset cannot erase it.
        /// </summary>
        public CoordinateSystemPaddingOptions(System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>)) : base(default(System.Nullable<System.Text.Json.JsonElement>), strictMode)
        {
            paddingValue = null;
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<CoordinateSystemPaddingOptions>(this, json, strictMode);
            }
        }
    }
}
