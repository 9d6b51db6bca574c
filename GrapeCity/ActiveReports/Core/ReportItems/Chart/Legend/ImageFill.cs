/*
 * Describes an image fill: a source string, optional width, height and angle, and a type fixed to
 * "Image". It derives from AnnotationOptions and overrides type so that writes through the
 * property are ignored. Width and height pass through NullableDoubleValidator with a lower-bound
 * argument of 0, and source passes through DefaultLabelValidator. Angle is stored as given. JSON,
 * when supplied, is applied only after all starting values are set.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ImageFill : AnnotationOptions, IImageSource, IAnnotation2, IStyled, IChartOption
    {
        private double? widthValue;
        private double? heightValue;
        private double? angleValue;
        private string sourceValue;

        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(StringConverter), true)]
        public override string type
        {
            get
            { return typeValue; }

            // The setter discards the assigned value, so assignments through type leave it at the
            // "Image" set in the constructor.
            set
            { }
        }

        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(NullableDoubleConverter), true)]
        [Converter(typeof(DoubleConverter), true)]
        [Validator(typeof(NullableDoubleValidator), false, 0, null, true)]
        public double? height
        {
            get
            { return this.heightValue; }

            set
            {
                // The validator is built with 0 as its lower argument and null as its upper one,
                // matching the attribute. The nullable input passes through it, and its result,
                // not the raw input, is compared and stored.
                value = new NullableDoubleValidator(false, 0, null, true, false, false, false).validate(value, ResourceStrings.LookupString("", 60036), this);
                if (this.heightValue != value)
                {
                    this.heightValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(NullableDoubleConverter), true)]
        [Converter(typeof(DoubleConverter), true)]
        [Validator(typeof(NullableDoubleValidator), false, 0, null, true)]
        public double? width
        {
            get
            { return this.widthValue; }

            set
            {
                // Width follows exactly the same validation as height and differs only in the
                // looked-up string passed to the validator.
                value = new NullableDoubleValidator(false, 0, null, true, false, false, false).validate(value, ResourceStrings.LookupString("", 62807), this);
                if (this.widthValue != value)
                {
                    this.widthValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(DoubleConverter), true)]
        public double? angle
        {
            get
            { return this.angleValue; }

            set
            {
                // Angle has no validator, so any value, including null or a negative number, is
                // stored as given.
                if (this.angleValue != value)
                {
                    this.angleValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(StringConverter), true)]
        [Validator(typeof(DefaultLabelValidator), false, false)]
        public string source
        {
            get
            { return this.sourceValue; }

            set
            {
                // The source string is checked by DefaultLabelValidator with both flags false, and
                // the value it returns is what gets stored.
                value = new DefaultLabelValidator(false, false).validate(value, ResourceStrings.LookupString("", 60989), this);
                if (this.sourceValue != value)
                {
                    this.sourceValue = value;
                }
            }
        }

        public ImageFill(JsonElement? json = null, bool? strictMode = null)
            : base(null, strictMode)
        {
            // typeValue is set directly here because the type setter ignores writes. The other
            // fields start null so that values absent from the JSON remain unset.
            this.typeValue = "Image";
            this.heightValue = null;
            this.angleValue = null;
            this.widthValue = null;
            this.sourceValue = null;
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ImageFill>(this, json, strictMode);
            }
        }
    }
}
