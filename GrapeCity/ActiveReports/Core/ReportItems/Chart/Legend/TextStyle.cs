/*
 * Abstract base for text styling: color, opacity, font size, family, weight and style, text
 * decoration, overflow, writing mode and horizontal alignment. Each value has a public property
 * whose setter first runs a validator where one is declared. Each also has a _get/_set pair that
 * reads or writes the backing field directly. The constructor resets every field, gives text
 * decoration a fresh TextDecorationOption instead of null, and then applies an optional JSON
 * element. Derived classes use CopyTo to move these values into another instance, with the
 * decoration handed to a clone maker rather than assigned directly.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {

    /// <summary>
    /// Represents text style.
    /// </summary>
    internal abstract class TextStyle : OptionBase, TextStyleOption, IChartOption, IFontStyle {

        private string? _color;

        /// <summary>
        /// Gets or sets the color of the text.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        [Validator(typeof(ColorStringValidator), new object[] { true })]
        public string? color {
            get {
                return _color;
            }
            set {
                // The color is passed through ColorStringValidator, and its return value, not the
                // raw input, is what gets stored.
                value = new ColorStringValidator(true, true, false)
                    .validate(value, "color", this);
                // The write is skipped only when a non-null color equal to value is already held;
                // otherwise value, null included, is written, so the field always ends equal to
                // value.
                if (!(this._color != null && this._color == value))
                    this._color = value;
            }
        }

        private double? _opacity;

        /// <summary>
        /// Gets or sets the text' opacity.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? opacity {
            get {
                return _opacity;
            }
            set {
                // Opacity is checked by NullableDoubleValidator, with the bounds 0 and 1 given as
                // arguments.
                value = new NullableDoubleValidator(false, 0d, 1d, true, false, false, false)
                    .validate(value, "opacity", this);
                // Example: holding 0.5 and setting 0.5 skips the write; holding null and setting
                // 0.5, or holding 0.5 and setting null, writes the new value.
                if (!(this._opacity.HasValue && this._opacity == value))
                    this._opacity = value;
            }
        }

        private string? _fontSize;

        /// <summary>
        /// Gets or sets the size of font in element's label.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        [Converter(typeof(NumericStringConverter), new object[] { true })]
        [Validator(typeof(UnitStringValidator), new object[] { false })]
        public string? fontSize {
            get {
                return _fontSize;
            }
            set {
                // The font size is kept as a string and passes through UnitStringValidator before
                // it is stored.
                value = new UnitStringValidator(false)
                    .validate(value, "fontSize", this);
                if (!(this._fontSize != null && this._fontSize == value))
                    this._fontSize = value;
            }
        }

        private string? _fontFamily;

        /// <summary>
        /// Gets or sets the font family pattern in label.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string? fontFamily {
            get {
                return _fontFamily;
            }
            set {
                // No validator runs for the font family, so any string, including null, is stored
                // as given.
                if (!(this._fontFamily != null && this._fontFamily == value))
                    this._fontFamily = value;
            }
        }

        private string? _fontWeight;

        /// <summary>
        /// Gets or sets the text's font weight.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        [Converter(typeof(FontWeightStringConverter), new object[] { true })]
        [Validator(typeof(FontWeightValidator), new object[] { true })]
        public string? fontWeight {
            get {
                return _fontWeight;
            }
            set {
                // The stored weight is the string FontWeightValidator returns.
                value = new FontWeightValidator(true)
                    .validate(value, "fontWeight", this);
                if (!(this._fontWeight != null && this._fontWeight == value))
                    this._fontWeight = value;
            }
        }

        private FontStyle? _fontStyle;

        /// <summary>
        /// Gets or sets the font style in label.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(FontStyle) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(FontStyle) })]
        public FontStyle? fontStyle {
            get {
                return _fontStyle;
            }
            set {
                // Enum-valued settings such as this one have no validator and are stored as given;
                // null leaves the style unset.
                if (!(this._fontStyle.HasValue && this._fontStyle == value))
                    this._fontStyle = value;
            }
        }

        private TextDecorationOptions? _textDecoration;

        /// <summary>
        /// Gets or sets the text decoration in label.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(TextDecorationConverter2), new object[] { false })]
        [Converter(typeof(TextDecorationConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TextDecorationOption" })]
        public TextDecorationOptions? textDecoration {
            get {
                return _textDecoration;
            }
            set {
                // Compared by reference: a different but equal decoration object still replaces
                // the held one, and null is stored as is, even though the constructor starts with
                // a non-null default.
                if (!ReferenceEquals(_textDecoration, value)) {
                    _textDecoration = value;
                }
            }
        }

        private TextOverflow? _overflow;

        /// <summary>
        /// Gets or sets how text is clipped when it goes outside the boundaries of its rectangle.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(TextOverflow) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(TextOverflow) })]
        public TextOverflow? overflow {
            get {
                return _overflow;
            }
            set {
                if (!(this._overflow.HasValue && this._overflow == value))
                    this._overflow = value;
            }
        }

        private TextWritingMode? _writingMode;

        /// <summary>
        /// Gets or sets the text writing mode.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(TextWritingMode) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(TextWritingMode) })]
        public TextWritingMode? writingMode {
            get {
                return _writingMode;
            }
            set {
                if (!(this._writingMode.HasValue && this._writingMode == value))
                    this._writingMode = value;
            }
        }

        private HAlign? _align;

        /// <summary>
        /// Gets or sets a value specifying how to horizontally align the text.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(HAlign) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(HAlign) })]
        public HAlign? alignment {
            get {
                return _align;
            }
            set {
                if (!(this._align.HasValue && this._align == value))
                    this._align = value;
            }
        }

        /// <summary>
        /// The _get/_set pairs below bypass the properties: no validator runs and no equality check
        /// is made, so a value passed to one of these setters is stored exactly as passed.
        /// </summary>
        public string? _getColor() {
            return this._color;
        }

        public void _setColor(string? value) {
            this._color = value;
        }

        public double? _getOpacity() {
            return this._opacity;
        }

        public void _setOpacity(double? value) {
            this._opacity = value;
        }

        public string? _getFontSize() {
            return this._fontSize;
        }

        public void _setFontSize(string? value) {
            this._fontSize = value;
        }

        public string? _getFontFamily() {
            return this._fontFamily;
        }

        public void _setFontFamily(string? value) {
            this._fontFamily = value;
        }

        public string? _getFontWeight() {
            return this._fontWeight;
        }

        public void _setFontWeight(string? value) {
            this._fontWeight = value;
        }

        public FontStyle? _getFontStyle() {
            return this._fontStyle;
        }

        public void _setFontStyle(FontStyle? value) {
            this._fontStyle = value;
        }

        public TextDecorationOptions? _getTextDecoration() {
            return this._textDecoration;
        }

        public void _setTextDecoration(TextDecorationOptions? value) {
            this._textDecoration = value;
        }

        public TextOverflow? _getOverflow() {
            return this._overflow;
        }

        public void _setOverflow(TextOverflow? value) {
            this._overflow = value;
        }

        public TextWritingMode? _getWritingMode() {
            return this._writingMode;
        }

        public void _setWritingMode(TextWritingMode? value) {
            this._writingMode = value;
        }

        public HAlign? _getAlignment() {
            return this._align;
        }

        public void _setAlignment(HAlign? value) {
            this._align = value;
        }

        public TextStyle(JsonElement? json = null, bool? strictMode = null)
            : base(null, strictMode) {
            this._color = null;
            this._opacity = null;
            this._fontSize = null;
            this._fontFamily = null;
            this._fontWeight = null;
            this._fontStyle = null;
            // Text decoration is the only field given an object by default, so a fresh instance
            // built without JSON returns a TextDecorationOption from textDecoration rather than
            // null.
            this._textDecoration = new TextDecorationOption(null, null);
            this._overflow = null;
            this._writingMode = null;
            this._align = null;
            // JSON is applied last, after every field has its default, so parsed values survive;
            // the base constructor was given null rather than json.
            if (json != null)
                JsonHelper.ApplyStrictOptions<TextStyle>(this, json, strictMode);
        }

        /// <summary>
        /// Copies each style value into dest field by field without running any validator; being
        /// protected, it is reachable only from derived classes.
        /// </summary>
        protected void CopyTo(TextStyle dest) {
            // A null source color leaves dest's existing color untouched, whereas every other
            // field is overwritten, null included.
            if (this._color != null) {
                dest._color = this._color;
            }
            dest._opacity = this._opacity;
            dest._fontSize = this._fontSize;
            dest._fontFamily = this._fontFamily;
            dest._fontWeight = this._fontWeight;
            dest._fontStyle = this._fontStyle;
            // The decoration goes through the text-decoration clone maker rather than being
            // assigned directly like the other fields; a null decoration is copied as null.
            dest._textDecoration = (this._textDecoration == null) ? null : TextDecorationOptionCloner._textDecorationOptionCloneMarker._cloneOf(this._textDecoration);
            dest._overflow = this._overflow;
            dest._align = this._align;
            dest._writingMode = this._writingMode;
        }

    }
}
