/*
 * Produces independent copies of chart option objects, converts chart options to JSON and checks
 * option values. Each cloner first defers to the source's own ICloneable clone; otherwise it
 * builds a concrete option with no JSON element and the source's strict mode, loads the source's
 * raw option, then copies properties one by one. Nested option objects go through the shared
 * instances of other cloners, and null stays null. The converter writes a stored raw option
 * verbatim when there is one, and the validators either pass a value through or report it and
 * return a fallback or null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Text.Json;
    using GrapeCity.DataVisualization;
    using GrapeCity.DataVisualization.Chart;
    using GrapeCity.DataVisualization.Options;
    using Double = System.Double;
    using Boolean = System.Boolean;
    using String = System.String;
    using Array = System.Array;
    using Object = System.Object;
    
    /// <summary>
    /// Copies data label models into TextItemOption instances; _cloneOf builds the new object and
    /// _copy fills it, so _copy can also fill an existing target.
    /// </summary>
    internal class DataLabelTextOptionCloner: ICloner<DataLabelModel> {
        public DataLabelModel _cloneOf(DataLabelModel source) {
            // A source that can clone itself is returned as its own clone, and none of the copying
            // below runs.
            if (source is ICloneable<DataLabelModel>) {
                return ((ICloneable<DataLabelModel>) source).clone();
            }
            
            // Strict mode is carried over only from sources that implement IStrictModeOption; for
            // any other source the clone gets null.
            var strictMode = source is IStrictModeOption ? ((IStrictModeOption) source)._strictMode : default(Boolean?);
            var clone = new TextItemOption(default(JsonElement?), strictMode);
            // The raw option is loaded before any property is copied, so the assignments in _copy
            // are applied on top of it.
            clone._setOption(source.option());
            
            _copy(source, clone);
            
            return clone;
        }
        
        public void _copy(DataLabelModel source, DataLabelModel target) {
            // The fields shared with other data label options are copied first by the shared
            // DataLabelOptionCloner maker, then the remaining fields below.
            DataLabelOptionCloner._dataLabelOptionCloneMaker.Copy(source, target); 
            target.placement = source.placement;
            target.linePosition = source.linePosition;
            target.maxWidth = source.maxWidth;
            target.offset = source.offset;
            target.angle = source.angle;
            target.position = source.position;
            // A null connecting line style stays null without calling the style cloner; otherwise
            // the StyleOptionCloner instance produces the value that is assigned.
            target.connectingLineStyle = source.connectingLineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.connectingLineStyle);
        }
        
        /// <summary>
        /// Shared instance used by other cloners; the class keeps no state, so one instance can
        /// serve every call.
        /// </summary>
        public static readonly DataLabelTextOptionCloner _plotConfigTextOptionCloneMarker = new DataLabelTextOptionCloner();
    }
    
    // TooltipOption
    internal class TooltipOptionCloner: ICloner<TooltipOption> {
        // _cloneOf(TooltipOption )
        public TooltipOption _cloneOf(TooltipOption source) {
            if (source is ICloneable<TooltipOption>) {
                return ((ICloneable<TooltipOption>) source).clone();
            }
            
            var strictMode = source is IStrictModeOption ? ((IStrictModeOption) source)._strictMode : default(Boolean?);
            // The clone is always a TooltipOption2, whatever concrete type the source has.
            var clone = new TooltipOption2(default(JsonElement?), strictMode);
            clone._setOption(source.option());
            
            // Scope and template are assigned as they are, while style and text style go through
            // their cloners, and null stays null for both.
            clone.scope = source.scope;
            clone.template = source.template;
            clone.style = source.style == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.style);
            clone.textStyle = source.textStyle == null ? null : TextStyleOptionCloner._textStyleOptionCloneMarker._cloneOf(source.textStyle);
            return clone;
        }
        
        public static readonly TooltipOptionCloner _plotConfigTooltipOptionCloneMarker = new TooltipOptionCloner();
    }
    
    // QuadrangleStyleOption
    internal class QuadrangleStyleOptionCloner: ICloner<QuadrangleStyleOption> {
        // _cloneOf(QuadrangleStyleOption )
        public QuadrangleStyleOption _cloneOf(QuadrangleStyleOption source) {
            if (source is ICloneable<QuadrangleStyleOption>) {
                return ((ICloneable<QuadrangleStyleOption>) source).clone();
            }
            
            var strictMode = source is IStrictModeOption ? ((IStrictModeOption) source)._strictMode : default(Boolean?);
            // A quadrangle style is rebuilt as a BorderOptions object.
            var clone = new BorderOptions(default(JsonElement?), strictMode);
            clone._setOption(source.option());
            
            clone.fillOpacity = source.fillOpacity;
            clone.strokeOpacity = source.strokeOpacity;
            // Stroke and fill colors go through the ChartItemCloner color cloner, and each of the
            // four borders through the style cloner; opacities, width and dash array are assigned
            // directly.
            clone.stroke = source.stroke == null ? null : ChartItemCloner._colorOptionCloneMarker._cloneOf(source.stroke);
            clone.strokeWidth = source.strokeWidth;
            clone.strokeDasharray = source.strokeDasharray;
            clone.fill = source.fill == null ? null : ChartItemCloner._colorOptionCloneMarker._cloneOf(source.fill);
            clone.leftBorder = source.leftBorder == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.leftBorder);
            clone.topBorder = source.topBorder == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.topBorder);
            clone.rightBorder = source.rightBorder == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.rightBorder);
            clone.bottomBorder = source.bottomBorder == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.bottomBorder);
            return clone;
        }
        
        public static readonly QuadrangleStyleOptionCloner _quadrangleStyleOptionCloneMarker = new QuadrangleStyleOptionCloner();
    }
    
    /// <summary>
    /// JSON converter for a fixed set of chart option types, exposed through the shared
    /// _defaultConverter instance.
    /// </summary>
    internal class OptionJsonConverter: JsonConverterBase {
        public override Boolean _canConvert(Object value) {
            if (value is IChartOption) {
                string typeName = TypeNameResolver.c(value);
                // Only IChartOption values whose resolved type name equals one of five looked-up
                // names are accepted; any other value, including a non-option, gives false.
                return (typeName == ResourceStrings.LookupString("", 60774)) || (typeName == ResourceStrings.LookupString("", 59325)) || (typeName == ResourceStrings.LookupString("", 60172)) || (typeName == ResourceStrings.LookupString("", 60697)) || (typeName == ResourceStrings.LookupString("", 59819));
            }
            return false;
        }
        
        /// <summary>
        /// Expects a value that passed _canConvert; the as cast leaves chartOption null for
        /// anything that is not an IChartOption.
        /// </summary>
        public override void _writeJson(IJsonWriter writer, Object value, IJsonSerializerProvider serializer) {
            var chartOption = value as IChartOption;
            var json = chartOption.option();
            // A stored raw option is written verbatim; without one, the writer, option and
            // serializer are passed to lqb.
            if (json != null) {
                writer._writeValue(json);
            }
            else {
                lqb(writer, chartOption, serializer);
            }
        }
        
        public static readonly OptionJsonConverter _defaultConverter = new OptionJsonConverter();
    }
    
    internal class SeriesStyleOptionCloner: ICloner<SeriesStyleOption> {
        public SeriesStyleOption _cloneOf(SeriesStyleOption source) {
            if (source is ICloneable<SeriesStyleOption>) {
                return ((ICloneable<SeriesStyleOption>) source).clone();
            }
            
            var strictMode = source is IStrictModeOption ? ((IStrictModeOption) source)._strictMode : default(Boolean?);
            // Series style options are rebuilt as LegendItemOptions.
            var clone = new LegendItemOptions(default(JsonElement?), strictMode);
            clone._setOption(source.option());
            
            // The data point style fields are copied by the shared data point cloner, then the
            // three series-specific fields are assigned directly.
            DataPointStyleOptionCloner._dataPointStyleOptionCloneMaker._copyToInternal(source, clone);
            clone.symbols = source.symbols;
            clone.key = source.key;
            clone.valueField = source.valueField;

            return clone;
        }
        
        public static readonly SeriesStyleOptionCloner _seriesStyleOptionCloneMarker = new SeriesStyleOptionCloner();
    }
    
    // TextDecorationOptions
    internal class TextDecorationOptionCloner: ICloner<TextDecorationOptions> {
        // _cloneOf(TextDecorationOptions )
        public TextDecorationOptions _cloneOf(TextDecorationOptions source) {
            if (source is ICloneable<TextDecorationOptions>) {
                return ((ICloneable<TextDecorationOptions>) source).clone();
            }
            
            var strictMode = source is IStrictModeOption ? ((IStrictModeOption) source)._strictMode : default(Boolean?);
            // Only the three line flags are copied after the raw option is loaded.
            var clone = new TextDecorationOption(default(JsonElement?), strictMode);
            clone._setOption(source.option());
            
            clone.overline = source.overline;
            clone.lineThrough = source.lineThrough;
            clone.underline = source.underline;
            return clone;
        }
        
        public static readonly TextDecorationOptionCloner _textDecorationOptionCloneMarker = new TextDecorationOptionCloner();
    }
    
    // TextStyleOption
    internal class TextStyleOptionCloner: ICloner<TextStyleOption> {
        // _cloneOf(TextStyleOption )
        public TextStyleOption _cloneOf(TextStyleOption source) {
            if (source is ICloneable<TextStyleOption>) {
                return ((ICloneable<TextStyleOption>) source).clone();
            }
            
            var strictMode = source is IStrictModeOption ? ((IStrictModeOption) source)._strictMode : default(Boolean?);
            var clone = new TextStyleOption2(default(JsonElement?), strictMode);
            clone._setOption(source.option());
            
            // Color is the only property guarded by a null check, so a null source color leaves
            // whatever _setOption gave the clone; every other setter below is called with the
            // source value as it is.
            if (source.color != null) {
                clone._setColor(source.color);
            }
            clone._setOpacity(source.opacity);
            clone._setFontFamily(source.fontFamily);
            clone._setFontSize(source.fontSize);
            clone._setFontStyle(source.fontStyle);
            clone._setFontWeight(source.fontWeight);
            // Text decoration is cloned through the decoration cloner and passed to its setter, or
            // null is passed when the source has none.
            clone._setTextDecoration(source.textDecoration == null ? null : TextDecorationOptionCloner._textDecorationOptionCloneMarker._cloneOf(source.textDecoration));
            clone._setAlignment(source.alignment);
            clone._setWritingMode(source.writingMode);
            clone._setOverflow(source.overflow);
            return clone;
        }
        
        public static readonly TextStyleOptionCloner _textStyleOptionCloneMarker = new TextStyleOptionCloner();
    }
    
    /// <summary>
    /// Checks percentage-style values; a null value passes as null.
    /// </summary>
    internal class PercentageValueValidator: ValidatorBase<ValueOption> {
        public PercentageValueValidator(Boolean isStrict = true): base (isStrict) {
        }
        
        public override ValueOption validate(ValueOption value, string path, object context) {
            if (value == null) {
                return null;
            }
            
            // Values of this type code are accepted without any range check.
            if ((int) value.Type == EmbeddedArrays.GetInt(14)) {
                return value;
            }
            
            // For this type code, a value at or above the lower bound passes unchanged.
            if ((int) value.Type == EmbeddedArrays.GetInt(2)) {
                if (value.value >= EmbeddedArrays.GetDouble(0)) {
                    return value;
                }
                
                // A value below the bound is reported against a lower bound with no upper bound
                // and then replaced by a new percentage option built from another embedded number.
                ValidateRange(value, true, path, context, EmbeddedArrays.GetDouble(0), default(Double?), false, false);
                return ValueOptionFactory._percentageValueOption(EmbeddedArrays.GetDouble(1), default(JsonElement?));
            }
            
            // Any other type code is reported with no bounds and yields null.
            ValidateRange(value, false, path, context, default(Double?), default(Double?), false, false);
            return null;
        }
    }
    
    /// <summary>
    /// Checks an axis minimum or maximum against the opposite end already set on the axis; isMax
    /// says which end the validated value is.
    /// </summary>
    internal class RangeValidator: ValidatorBase<ValueOption> {
        private Boolean isMax;
        
        public RangeValidator(Boolean isStrict, Boolean isMax = true): base (isStrict) {
            this.isMax = isMax;
        }
        
        public override ValueOption validate(ValueOption value, string path, object context) {
            if (value == null) {
                return null;
            }
            
            // Only type code 0 and one other code reach the comparison; any other type is reported
            // and yields null.
            if ((int) value.Type != 0 && (int) value.Type != EmbeddedArrays.GetInt(1)) {
                ValidateRange(value, false, path, context, default(Double?), default(Double?), false, false);
                return null;
            }
            
            // The context must be the axis being validated: a non-IAxis2 context makes this cast
            // throw InvalidCastException.
            IAxis2 axis = (IAxis2) context;
            // Example: with isMax true, a value of 10 and an axis min of 20, max 10 is below min
            // 20, so an error is reported with 20 as its argument and null is returned. If the
            // other end is null, the value passes.
            ValueOption max = isMax ? value : axis.max;
            ValueOption min = isMax ? axis.min : value;
            if (max != null && min != null && max.value < min.value) {
                this.ThrowValidationError(max.value, path, context, (ErrorCode) EmbeddedArrays.GetInt(74), new object[] { min.value });
                return null;
            }
            
            return value;
        }
    }
    
    /// <summary>
    /// Accepts only numbers above the embedded lower bound; a missing value passes as null.
    /// </summary>
    internal class PositiveNumberValidator: ValidatorBase<Double?>, ISchemaDescribable {
        public PositiveNumberValidator(Boolean isStrict): base (isStrict) {
        }
        
        public override Double? validate(Double? value, string path, object context) {
            if (!value.HasValue) {
                return null;
            }
            
            // NaN and any value not above the bound fall through to the error report.
            if (!NumberUtil.isNaN(value) && value > EmbeddedArrays.GetDouble(0)) {
                return value;
            }
            
            this.ThrowValidationError(value, path, context, (ErrorCode) EmbeddedArrays.GetInt(23));
            return null;
        }
        
        // _getJsonSchemaDescription()
        public JsonSchemaDescription _getJsonSchemaDescription() {
            // The schema describes the same lower bound with no upper bound.
            return new NumberSchema(EmbeddedArrays.GetDouble(0), default(Double?), true, false);
        }
    }
    
    /// <summary>
    /// Rejects exactly one DetailLevel value, given to the constructor, and replaces it with the
    /// given fallback; every other level passes.
    /// </summary>
    internal class DetailLevelValidator: ValidatorBase<DetailLevel> {
        private readonly DetailLevel fallback;
        private readonly DetailLevel disallowed;
        public DetailLevelValidator(Boolean isStrict, DetailLevel fallback, DetailLevel disallowed): base (isStrict) {
            this.fallback = fallback;
            this.disallowed = disallowed;
        }
        
        public override DetailLevel validate(DetailLevel value, string path, object context) {
            if (value == disallowed) {
                // The rejected level is reported by its string form.
                this.ThrowValidationError(OptionEnumConverters._toStringFromDetailLevel(value), path, context, (ErrorCode) EmbeddedArrays.GetInt(16));
                return fallback;
            }
            
            return value;
        }
    }
    
    /// <summary>
    /// Validates strings that are either one of a set of keywords or a number with an optional unit
    /// suffix.
    /// </summary>
    internal class UnitStringValidator: ValidatorBase<String>, ISchemaDescribable {
        public UnitStringValidator(Boolean isStrict = true): base (isStrict) {
        }
        
        public override String validate(String value, string path, object context) {
            if (value == null) {
                return null;
            }
            
            // Exact matches against seven looked-up strings are accepted without any parsing.
            if (value == ResourceStrings.LookupString("", 62220) || value == ResourceStrings.LookupString("", 62442) || value == ResourceStrings.LookupString("", 59760) || value == ResourceStrings.LookupString("", 60249) || value == ResourceStrings.LookupString("", 62641) || value == ResourceStrings.LookupString("", 58180) || value == ResourceStrings.LookupString("", 62729)) {
                return value;
            }
            
            String number = value;
            var length = value.Length;
            // Suffixes of three lengths are cut from the end, each only when the string is longer
            // than that length; a string no longer than the length gets an empty suffix for it.
            var longSuffix = length > EmbeddedArrays.GetInt(14) ? StringUtil.substring(value, length - EmbeddedArrays.GetInt(14)) : "";
            var mediumSuffix = length > EmbeddedArrays.GetInt(2) ? StringUtil.substring(value, length - EmbeddedArrays.GetInt(2)) : "";
            var shortSuffix = length > EmbeddedArrays.GetInt(1) ? StringUtil.substring(value, length - EmbeddedArrays.GetInt(1)) : "";
            // Longer suffixes are checked first and only the first match is stripped; when none
            // matches, number keeps the whole value.
            if (longSuffix == ResourceStrings.LookupString("", 63590)) {
                number = StringUtil.substring(value, EmbeddedArrays.GetDouble(0), length - EmbeddedArrays.GetInt(14));
            }
            else if (mediumSuffix == ResourceStrings.LookupString("", 61928) || mediumSuffix == ResourceStrings.LookupString("", 59534) || mediumSuffix == ResourceStrings.LookupString("", 59272) || mediumSuffix == ResourceStrings.LookupString("", 63440) || mediumSuffix == ResourceStrings.LookupString("", 61978) || mediumSuffix == ResourceStrings.LookupString("", 57665) || mediumSuffix == ResourceStrings.LookupString("", 61535) || mediumSuffix == ResourceStrings.LookupString("", 61342) || mediumSuffix == ResourceStrings.LookupString("", 61914)) {
                number = StringUtil.substring(value, EmbeddedArrays.GetDouble(0), length - EmbeddedArrays.GetInt(2));
            }
            else if (shortSuffix == ResourceStrings.LookupString("", 57519) || shortSuffix == ResourceStrings.LookupString("", 63132)) {
                number = StringUtil.substring(value, EmbeddedArrays.GetDouble(0), length - EmbeddedArrays.GetInt(1));
            }
            
            // The stripped number is tested against a looked-up pattern, and on a match the
            // original value, suffix included, is returned.
            var pattern = new JsRegExp(ResourceStrings.LookupString("", 60469), "");
            if (pattern.Test(number)) {
                return value;
            }
            
            // A value that fails the pattern is reported and yields null.
            this.ThrowValidationError(value, path, context, (ErrorCode) EmbeddedArrays.GetInt(16));
            return null;
        }
        
        // _getJsonSchemaDescription()
        public JsonSchemaDescription _getJsonSchemaDescription() {
            // The schema describes the value as a string with one looked-up argument.
            return new StringSchema(ResourceStrings.LookupString("", 62299));
        }
    }
}
