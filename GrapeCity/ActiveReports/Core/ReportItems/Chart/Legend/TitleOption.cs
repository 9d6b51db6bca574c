/*
 * Holds the options of a titled block exposed as an IFooter: its text, size limits, padding,
 * alignment and styles. The width, height and maxHeight setters pass the value through a validator
 * and store the validator's result, while the other setters store what they get. The constructor
 * resets every reference field to null and sets the two alignments to Center and Middle. It then
 * applies a JSON element if one is passed.
 */
using System;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TitleOption : OptionBase, IFooter, IChartOption {
        private string _title;
        private ValueOption _height;
        private ValueOption _maxHeight;
        private PaddingOption _padding;
        /// <summary>
        /// _hAlign and _vAlign are non-nullable enums, so they always hold a member; their defaults
        /// are set in the constructor.
        /// </summary>
        private GrapeCity.DataVisualization.Options.HAlign _hAlign;
        private GrapeCity.DataVisualization.Options.VAlign _vAlign;
        private StyleOption _style;
        private TextStyleOption _textStyle;
        private ValueOption _width;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ValueOptionConverter3), new object[] { false })]
        [Converter(typeof(PixelPercentageConverter), new object[] { false })]
        [Converter(typeof(ValueOptionConverter2), new object[] { false })]
        [Validator(typeof(ValueOptionValidator), new object[] { false })]
        public ValueOption width
        {
            get {
                return _width;
            }
            set {
                // ValueOptionValidator is built with the same false argument as its attribute. Its
                // return value replaces the argument, so width ends up holding the validated
                // value.
                value = new ValueOptionValidator(false).validate(value, null, this);
                if(_width != value)_width = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string title
        {
            get {
                return _title;
            }
            set {
                if(_title != value)_title = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageValueConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageConverter), new object[] { false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public ValueOption height
        {
            get {
                return _height;
            }
            set {
                // height and maxHeight share the same BoundedValueValidator arguments: false, 0
                // and 1 as in the attribute, plus three trailing false values. Changing one call
                // without the other makes the two limits validated differently.
                value = new BoundedValueValidator(false, 0, 1, false, false, false).validate(value, null, this);
                if(_height != value)_height = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageValueConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageConverter), new object[] { false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public ValueOption maxHeight
        {
            get {
                return _maxHeight;
            }
            set {
                value = new BoundedValueValidator(false, 0, 1, false, false, false).validate(value, null, this);
                if(_maxHeight != value)_maxHeight = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ThicknessConverter), new object[] { false })]
        [Converter(typeof(PixelBoxSpacingConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_PaddingOption", true })]
        public PaddingOption padding
        {
            // Padding is stored as given, with no validator, unlike the size properties.
            get => _padding;
            set
            {
                if (_padding != value) _padding = value;
            }
        }

        /// <summary>
        /// hAlign and vAlign, unlike the other properties here, carry no ObjectConverter attribute.
        /// </summary>
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.HAlign) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.HAlign) })]
        public GrapeCity.DataVisualization.Options.HAlign hAlign
        {
            get {
                return _hAlign;
            }
            set {
                if(_hAlign != value)_hAlign = value;
            }
        }

        [Converter(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.VAlign) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.VAlign) })]
        public GrapeCity.DataVisualization.Options.VAlign vAlign
        {
            get {
                return _vAlign;
            }
            set {
                if(_vAlign != value)_vAlign = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption style
        {
            get {
                return _style;
            }
            set {
                if(_style != value)_style = value;
            }
        }

        /// <summary>
        /// textStyle uses an ElementConverter with its own tag string, while style uses
        /// AchConverter, so the two style objects are converted differently.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption textStyle
        {
            get => _textStyle;
            set
            {
                if (_textStyle != value) _textStyle = value;
            }
        }

        public TitleOption(System.Nullable<System.Text.Json.JsonElement> json = null, System.Nullable<bool> isRawOptions = null) : base(
                        default(System.Nullable<System.Text.Json.JsonElement>), isRawOptions
        )
        {
            // Null marks each reference option as unset. After construction without JSON, code
            // reading title, the sizes, padding or the styles must handle null.
            _title = null;
            _height = null;
            _maxHeight = null;
            _padding = null;
            // Center and Middle remain the alignments whenever the JSON does not set them.
            _hAlign = GrapeCity.DataVisualization.Options.HAlign.Center;
            _vAlign = GrapeCity.DataVisualization.Options.VAlign.Middle;
            _style = null;
            _textStyle = null;
            _width = null;
            // Applied last so that JSON values override the defaults above.
            if (json.HasValue) JsonHelper.ApplyStrictOptions<TitleOption>(this, json, isRawOptions);
        }
    }
}
