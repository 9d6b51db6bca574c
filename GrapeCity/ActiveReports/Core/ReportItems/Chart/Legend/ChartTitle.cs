/*
 * Holds the text, sizing, padding, alignment and styling settings of a chart title. Each property
 * wraps one private field. The width, height and maxHeight setters first pass the incoming value
 * through a validator and store what it returns. The other setters store the value as given. The
 * constructor gives every field a starting value. When JSON is supplied, it then hands the
 * instance, the JSON and the strict-mode flag to JsonHelper.ApplyStrictOptions.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartTitle : OptionBase, IHeader, IChartOption
    {
    /// <summary>
    /// Backing fields for the same-named properties. The constructor writes them directly, so their
    /// starting values skip the validators that the setters apply.
    /// </summary>
    private string titleValue;
    private ValueOption heightValue;
    private ValueOption maxHeightValue;
    private PaddingOption paddingValue;
    private HAlign hAlignValue;
    private VAlign vAlignValue;
    private StyleOption styleValue;
    private TextStyleOption textStyleValue;
    private ValueOption widthValue;

        [Converter(typeof(ObjectConverter), false)][Converter(typeof(ValueOptionConverter3), false)][Converter(typeof(PixelPercentageConverter), false)][Converter(typeof(ValueOptionConverter2), false)][Validator(typeof(ValueOptionValidator), false)]
        public ValueOption width
        {
            get
            {
                return this.widthValue;
            }

            set
            {
                // The validated result replaces value before the comparison, so after any
                // assignment through this setter the field holds what ValueOptionValidator
                // returned rather than the raw input. The looked-up string and this instance are
                // passed to the validator along with the value.
                value = new ValueOptionValidator(false).validate(value, ResourceStrings.LookupString("", 61968), this);
                // The field is written only when the validated value differs from the current one;
                // assigning an equal value leaves it as it was.
                if (this.widthValue != value)
                {
                    this.widthValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), true)][Converter(typeof(StringConverter), true)]
        public string title
        {
            get
            {
                return this.titleValue;
            }

            set
            {
                if (this.titleValue != value)
                {
                    this.titleValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), false)][Converter(typeof(PixelPercentageValueConverter), false)][Converter(typeof(PixelPercentageConverter), false)][Converter(typeof(ConverterBase2), false)][Validator(typeof(BoundedValueValidator), false, 0, 1)]
        public ValueOption height
        {
            get
            {
                return this.heightValue;
            }

            set
            {
                // Height is validated with the bounds 0 and 1, the same arguments the Validator
                // attribute above carries, so the setter and the attribute describe one range
                // rule.
                value = new BoundedValueValidator(false, 0, 1, false, false, false).validate(value, ResourceStrings.LookupString("", 60073), this);
                if (this.heightValue != value)
                {
                    this.heightValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), false)][Converter(typeof(PixelPercentageValueConverter), false)][Converter(typeof(PixelPercentageConverter), false)][Converter(typeof(ConverterBase2), false)][Validator(typeof(BoundedValueValidator), false, 0, 1)]
        public ValueOption maxHeight
        {
            get
            {
                return this.maxHeightValue;
            }

            set
            {
                // maxHeight uses the same BoundedValueValidator arguments as height and differs
                // only in the looked-up string passed to it, so both are held to the same range.
                value = new BoundedValueValidator(false, 0, 1, false, false, false).validate(value, ResourceStrings.LookupString("", 63323), this);
                if (this.maxHeightValue != value)
                {
                    this.maxHeightValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), false)][Converter(typeof(ThicknessConverter), false)][Converter(typeof(PixelBoxSpacingConverter), false)][Converter(typeof(ElementConverter), false, "_PaddingOption", true)]
        public PaddingOption padding
        {
            get
            {
                return this.paddingValue;
            }

            set
            {
                // Unlike the three size properties, padding has no validator, so whatever value is
                // assigned is stored once it differs from the current one.
                if (this.paddingValue != value)
                {
                    this.paddingValue = value;
                }
            }
        }

        [Converter(typeof(EnumConverter2), true, typeof(HAlign))]
        [Converter(typeof(EnumConverter), true, typeof(HAlign))]
        public HAlign hAlign
        {
            get
            {
                return this.hAlignValue;
            }

            set
            {
                // Both alignment setters store any value of their enum without a range or validity
                // check.
                if (this.hAlignValue != value)
                {
                    this.hAlignValue = value;
                }
            }
        }

        [Converter(typeof(EnumConverter2), true, typeof(VAlign))]
        [Converter(typeof(EnumConverter), true, typeof(VAlign))]
        public VAlign vAlign
        {
            get
            {
                return this.vAlignValue;
            }

            set
            {
                if (this.vAlignValue != value)
                {
                    this.vAlignValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), true)][Converter(typeof(AchConverter), true)]
        public StyleOption style
        {
            get
            {
                return this.styleValue;
            }

            set
            {
                if (this.styleValue != value)
                {
                    this.styleValue = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), false)][Converter(typeof(ElementConverter), false, "_TextStyleOption")]
        public TextStyleOption textStyle
        {
            get
            {
                return this.textStyleValue;
            }

            set
            {
                if (this.textStyleValue != value)
                {
                    this.textStyleValue = value;
                }
            }
        }

        /// <summary>
        /// The base constructor receives no JSON. The JSON is applied only at the end, after every
        /// field has its starting value, so values read from it are not overwritten by those
        /// assignments.
        /// </summary>
        public ChartTitle(JsonElement? json = null, bool? strictMode = null)
            : base(default(JsonElement?), strictMode)
        {
            this.titleValue = default(string);
            this.heightValue = default(ValueOption);
            this.maxHeightValue = default(ValueOption);
            this.paddingValue = default(PaddingOption);
            // Alignment gets explicit starting values, Center and Middle, while the other fields
            // start at their type defaults. A title keeps these unless a later assignment changes
            // them.
            this.hAlignValue = HAlign.Center;
            this.vAlignValue = VAlign.Middle;
            this.styleValue = default(StyleOption);
            this.textStyleValue = default(TextStyleOption);
            this.widthValue = default(ValueOption);
            // Without JSON the title keeps only these starting values. With JSON, the instance and
            // strictMode are passed to ApplyStrictOptions together.
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ChartTitle>(this, json, strictMode);
            }
        }
    }
}
