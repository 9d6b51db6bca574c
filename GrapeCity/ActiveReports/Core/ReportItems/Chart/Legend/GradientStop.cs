/*
 * Represents one gradient position as a keyword plus a numeric offset, both stored without
 * validation. It can be filled from JSON through JsonHelper.ApplyStrictOptions and copied through
 * clone, which keeps the strict mode and both values.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Accessibility;
using GrapeCity.DataVisualization.Options;

#pragma warning disable SA1313

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GradientStop : OptionBase, IGradientPosition, IChartOption, ICloneable<IGradientPosition>
    {
    private GradientPositionKeyword keywordValue;
    private double offsetValue;

        [Converter(typeof(EnumConverter2), true, typeof(GradientPositionKeyword))]
        [Converter(typeof(EnumConverter), true, typeof(GradientPositionKeyword))]
        public GradientPositionKeyword keyword
        {
            get
            {
                return this.keywordValue;
            }

            set
            {
                if (this.keywordValue != value)
                {
                    this.keywordValue = value;
                }
            }
        }

        [Converter(typeof(DoubleConverter), true)]
        public double offset
        {
            get
            {
                return this.offsetValue;
            }

            set
            {
                if (this.offsetValue != value)
                {
                    this.offsetValue = value;
                }
            }
        }

        public GradientStop(JsonElement? json = null, bool? strictMode = null)
            : base(default(JsonElement?), strictMode)
        {
            this.keywordValue = default(GradientPositionKeyword);
            this.offsetValue = default(double);
            // Both fields start at their type defaults before any JSON is applied, so a stop whose
            // JSON omits either value keeps that default.
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<GradientStop>(this, json, strictMode);
            }
        }

        /// <summary>
        /// clone creates a new stop with the same strict mode and passes it the current option()
        /// result through _setOption. It then copies keyword and offset straight into the fields,
        /// bypassing the setters. Both are value types, so the clone holds its own copies of them.
        /// </summary>
        public IGradientPosition clone()
        {
            GradientStop otherInstance = new GradientStop(default(JsonElement?), _strictMode);
            otherInstance._setOption(option());
            otherInstance.keywordValue = this.keywordValue;
            otherInstance.offsetValue = this.offsetValue;
            return otherInstance;
        }
    }
}
