/*
 * Tooltip option holding a scope, a template, a style and a text style, each with converter
 * attributes and only scope validated. The constructor nulls all four fields and then applies any
 * JSON through JsonHelper.ApplyStrictOptions. clone builds a new instance, copies the raw option,
 * shares the strings and deep-copies both style objects.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TooltipOption2 : OptionBase, TooltipOption, IChartOption, ICloneable<TooltipOption>
    {
        private string _scope;

        private string _template;

        private StyleOption _style;

        private TextStyleOption _textStyle;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        [ValidatorAttribute(typeof(OptionalStringValidator), new object[] { false })]
        public string scope
        {
            get
            {
                return _scope;
            }
            set
            {
                // The scope is replaced by OptionalStringValidator's result before the ordinal
                // string comparison, so only validated text is stored.
                value = new OptionalStringValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 61814), this);
                if (_scope != value)
                {
                    _scope = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public string template
        {
            get
            {
                return _template;
            }
            set
            {
                if (_template != value)
                {
                    _template = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(AchConverter), new object[] { true })]
        public StyleOption style
        {
            get
            {
                return _style;
            }
            set
            {
                if (_style != value)
                {
                    _style = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption textStyle
        {
            get
            {
                return _textStyle;
            }
            set
            {
                if (_textStyle != value)
                {
                    _textStyle = value;
                }
            }
        }

        /// <summary>
        /// Base gets null so the JSON is applied only after the fields are reset below.
        /// </summary>
        public TooltipOption2(JsonElement? option = null, bool? strictMode = null) : base(null, strictMode)
        {
            _scope = null;
            _template = null;
            _style = null;
            _textStyle = null;
            if (option.HasValue)
            {
                JsonHelper.ApplyStrictOptions<TooltipOption2>(this, option, strictMode);
            }
        }

        /// <summary>
        /// Fields are set directly on the copy, so the scope validator is not run again; the
        /// strings are immutable and shared, while the style and text style are copied through
        /// their cloners so edits to the copy leave this instance untouched, and a null stays null.
        /// </summary>
        public TooltipOption clone()
        {
            TooltipOption2 result = new TooltipOption2(null, _strictMode);
            result._setOption(option());
            result._scope = _scope;
            result._template = _template;
            result._style = ((_style == null) ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(_style));
            result._textStyle = ((_textStyle == null) ? null : TextStyleOptionCloner._textStyleOptionCloneMarker._cloneOf(_textStyle));
            return result;
        }
    }
}
