/*
 * Options for a scale animation: one scale value, checked as a percentage value, added to
 * AnimationOptions. It overrides startDelay so that every assignment stores zero. JSON, when
 * given, is applied after scale is reset to null.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ScaleAnimation : AnimationOptions, IAnimationScaled, IAnimation, IChartOption
    {
        private ValueOption scaleValue;

        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(PixelPercentageValueConverter), false, false, 0, null, true, false)]
        [Converter(typeof(PixelPercentageConverter), false, 0, null, true, false)]
        [Converter(typeof(ConverterBase2), false)]
        [Validator(typeof(PercentageValueValidator), false)]
        public ValueOption scale
        {
            get { return this.scaleValue; }

            set
            {
                // PercentageValueValidator runs before the comparison, so only its returned result
                // is ever stored in scaleValue through this setter.
                value = new PercentageValueValidator(false).validate(value, ResourceStrings.LookupString("", 58969), this);
                if (this.scaleValue != value)
                {
                    this.scaleValue = value;
                }
            }
        }

        public override double startDelay
        {
            get
            { return this.startDelayValue; }
            // The assigned value is ignored and startDelayValue is set to 0, so reading startDelay
            // after any assignment through this property gives 0.
            set
            { this.startDelayValue = 0; }
        }

        public ScaleAnimation(JsonElement? json = null, bool? strictMode = null)
            : base(null, strictMode)
        {
            this.scaleValue = null;
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ScaleAnimation>(this, json, strictMode);
            }
        }
    }
}
