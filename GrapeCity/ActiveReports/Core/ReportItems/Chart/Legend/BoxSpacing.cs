/*
 * Holds four padding values, one per side, each a ValueOption that must pass a
 * NonNegativeValueValidator before it is stored. Every side starts null, and a supplied JSON
 * element is applied only after those defaults, so its values are not overwritten. The properties
 * are virtual and the backing fields protected, so a derived class can change how a side is
 * handled. A derived class that writes a field directly skips the validation the setters perform.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BoxSpacing : OptionBase, PaddingOption, IChartOption
    {
        /// <summary>
        /// Protected backing fields: a value assigned here directly is never checked by
        /// NonNegativeValueValidator.
        /// </summary>
        protected ValueOption leftValue;
        protected ValueOption topValue;
        protected ValueOption rightValue;
        protected ValueOption bottomValue;
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ValueOptionTypeConverter), new object[] { false })]
        [Converter(typeof(PixelValueConverter), new object[] { false, false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(NonNegativeValueValidator), new object[] { false })]
        public virtual ValueOption left
        {
            get => leftValue;
            set
            {
                // Validation runs before the equality check, so a value the validator changes is
                // compared and stored in its changed form; Keys.Left tells the validator which
                // side it is checking.
                value = new NonNegativeValueValidator(false).validate(value, Keys.Left, this);
                // Reference comparison: only the very same ValueOption instance is skipped, and an
                // equal but separate instance is stored.
                if ((object)leftValue == (object)value)
                    return;
                leftValue = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ValueOptionTypeConverter), new object[] { false })]
        [Converter(typeof(PixelValueConverter), new object[] { false, false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(NonNegativeValueValidator), new object[] { false })]
        public virtual ValueOption top
        {
            get => topValue;
            set
            {
                // Same order as left: validate with this side's key, then compare by reference.
                value = new NonNegativeValueValidator(false).validate(value, Keys.Top, this);
                if ((object)topValue == (object)value)
                    return;
                topValue = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ValueOptionTypeConverter), new object[] { false })]
        [Converter(typeof(PixelValueConverter), new object[] { false, false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(NonNegativeValueValidator), new object[] { false })]
        public virtual ValueOption right
        {
            get => rightValue;
            set
            {
                // Same order as left, keyed by Keys.Right.
                value = new NonNegativeValueValidator(false).validate(value, Keys.Right, this);
                if ((object)rightValue == (object)value)
                    return;
                rightValue = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ValueOptionTypeConverter), new object[] { false })]
        [Converter(typeof(PixelValueConverter), new object[] { false, false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(NonNegativeValueValidator), new object[] { false })]
        public virtual ValueOption bottom
        {
            get => bottomValue;
            set
            {
                // Same order as left, keyed by Keys.Bottom.
                value = new NonNegativeValueValidator(false).validate(value, Keys.Bottom, this);
                if ((object)bottomValue == (object)value)
                    return;
                bottomValue = value;
            }
        }
        /// <summary>
        /// No element goes to the base, so the defaults below cannot overwrite values taken from
        /// JSON.
        /// </summary>
        public BoxSpacing(JsonElement? option = null, bool? _strictMode = null)
            : base(default, _strictMode)
        {
            // A null side means no padding value was given for it.
            leftValue = null;
            topValue = null;
            rightValue = null;
            bottomValue = null;
            if (option != null)
            {
                JsonHelper.ApplyStrictOptions<BoxSpacing>(this, option, _strictMode);
            }
        }
    }
}
