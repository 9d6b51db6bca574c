/*
 * Describes a legend shape: a shape name, a style and an optional width and height. Width and
 * height go through a NullableDoubleValidator in their public setters. The underscore-prefixed
 * get/set pairs read and write the fields directly, with no validation and no null check. clone
 * builds a fresh instance and copies the base option, the scalar fields and a cloned style into
 * it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ShapeOption : OptionBase
      , IShapeOption, IChartOption, ICloneable<IShapeOption>
    {
        private string? shapeValue;

        private StyleOption? styleValue;

        private double? widthValue;

        private double? heightValue;

        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(DoubleConverter), true)]
        [ValidatorAttribute(typeof(NullableDoubleValidator), true, 0, null, true)]
        public double? height
        {
            get
            {
                return heightValue;
            }

            set
            {
                // Null is a valid height. The validator's result, not the raw input, is what gets
                // compared and stored.
                value =
                    new NullableDoubleValidator(true, 0, default, true, false, false,
                        false)
                        .validate(value, ResourceStrings.LookupString("", 61493),
                        this);
                if (heightValue != value)
                {
                    heightValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(DoubleConverter), true)]
        [ValidatorAttribute(typeof(NullableDoubleValidator), true, 0, null, true)]
        public double? width
        {
            get
            {
                return widthValue;
            }

            set
            {
                value =
                    new NullableDoubleValidator(true, 0, default, true, false, false,
                        false)
                        .validate(value, ResourceStrings.LookupString("", 62661),
                        this);
                if (widthValue != value)
                {
                    widthValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(AchConverter), true)]
        public StyleOption? style
        {
            get
            {
                return styleValue;
            }

            set
            {
                // Assigning null is ignored and keeps the current style. Only _setStyle, the
                // constructor or clone can put null back into the field.
                if (value != null)
                {
                    styleValue = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), true)]
        [ConverterAttribute(typeof(StringConverter), true)]
        public string? shape
        {
            get
            {
                return shapeValue;
            }

            set
            {
                if (shapeValue != value)
                {
                    shapeValue = value;
                }
            }
        }

        /// <summary>
        /// These accessors bypass the property setters. For example, _setWidth(-1) stores -1
        /// without the validator seeing it, and _setStyle(null) clears a style that the style
        /// setter would keep.
        /// </summary>
        public string? _getShape()
        {
            return shapeValue;
        }

        public void _setShape(string? value)
        {
            shapeValue = value;
        }

        public StyleOption? _getStyle()
        {
            return styleValue;
        }

        public void _setStyle(StyleOption? value)
        {
            styleValue = value;
        }

        public double? _getWidth()
        {
            return widthValue;
        }

        public void _setWidth(double? value)
        {
            widthValue = value;
        }

        public double? _getHeight()
        {
            return heightValue;
        }

        public void _setHeight(double? value)
        {
            heightValue = value;
        }

        public ShapeOption(System.Text.Json.JsonElement? json = null, bool? strictMode = null)
          : base(default, strictMode)
        {
            shapeValue = null;
            styleValue = null;
            widthValue = default(double?);
            heightValue = default(double?);
            if (json != null)
            {
                JsonHelper.ApplyStrictOptions(this, json, strictMode);
            }
        }


        public IShapeOption clone()
        {
            // The copy is created without JSON, so it starts from defaults. It then gets the same
            // strict mode, and the base option through _setOption.
            var copy = new ShapeOption(default, _strictMode);
            copy._setOption(option());
            // These fields are assigned directly, so their values are copied as they are and are
            // not validated again.
            copy.shapeValue = shapeValue;
            copy.heightValue = heightValue;
            copy.widthValue = widthValue;
            // The style goes through StyleOptionCloner instead of a plain reference copy. A null
            // style stays null, which the style setter alone could not produce.
            if (styleValue != null)
            {
                copy.styleValue = StyleOptionCloner._styleOptionCloneMaker._cloneOf(styleValue);
            }
            else
            {
                copy.styleValue = null;
            }
            return copy;
        }
    }
}
