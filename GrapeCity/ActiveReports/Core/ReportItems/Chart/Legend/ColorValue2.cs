/*
 * Represents a single color fill given as a color string, and reports a color type that cannot be
 * changed. Assigning color runs a color-string validator and stores its result. The constructor
 * applies JSON first and then lets a non-null initialColor override it, and clone builds a new
 * instance that carries over the base option state and the raw color.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.Expressions;
using GrapeCity.Expressions.Mapping;
using System;
using System.Text.Json;
using System.Drawing.Design;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// color option.
    /// </summary>
    internal class ColorValue2 : OptionBase, IColorFill, IColorOption, IChartOption, ICloneable<IColorFill>
    {
        private string colorValue;

        public GrapeCity.DataVisualization.Options.ColorOptionType ColorType
        {
            get
            {
                // Returns a fixed enum value taken from a stored constant, so every instance
                // reports the same color type.
                return (GrapeCity.DataVisualization.Options.ColorOptionType)EmbeddedArrays.GetInt(2);
            }

            // The setter ignores its value, so assignments, including any made while JSON is
            // applied, leave ColorType unchanged.
            set
            {
            }
        }

        /// <summary>
        /// Color string.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        [ValidatorAttribute(typeof(ColorStringValidator), new object[] { true, false })]
        public string color
        {
            get
            {
                return colorValue;
            }

            set
            {
                // Three stored flags configure the validator, and its output replaces value, so
                // the validated string is what gets stored.
                value = new ColorStringValidator(EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 62781), this);
                // Compares against the getter, which returns the field, so this is the same as
                // testing colorValue directly.
                if (color != value)
                {
                    colorValue = value;
                }
            }
        }

        public ColorValue2(System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>), string initialColor = null) : base(default(System.Nullable<System.Text.Json.JsonElement>), strictMode)
        {
            colorValue = null;
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ColorValue2>(this, json, strictMode);
            }

            // initialColor is written straight to the field after any JSON, so it wins over a
            // color from the JSON and does not go through the validator.
            if (initialColor != null)
            {
                colorValue = initialColor;
            }
        }

        public IColorFill clone()
        {
            // The copy is created with no JSON and no initial color but with the same strict mode
            // as this instance.
            ColorValue2 copy = new ColorValue2(default(System.Nullable<System.Text.Json.JsonElement>), _strictMode, null);
            copy._setOption(option());
            // Copies the field directly rather than through the setter, so the string is not
            // validated a second time.
            copy.colorValue = colorValue;
            return copy;
        }
    }
}
