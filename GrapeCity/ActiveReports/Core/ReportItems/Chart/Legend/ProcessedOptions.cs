/*
 * Provides helpers for chart legend options: merging style and text-style options, comparing style
 * options, building and parsing size values, and cloning value formats. Each merge copies only the
 * non-null properties of the source `b` onto the target `a`, so unset source properties leave the
 * target unchanged. The size parsers all rely on `_parseValueWithUnit`, which returns a number or
 * NaN, and each tries its accepted forms in a fixed order, returning the first that parses. A
 * parsed result is a `ValueOption` of type Pixel, Percentage or Star, made by the factory methods,
 * which also store the supplied JSON element through `_setOption`.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StyleOptionUtils
    {
        /// <summary>
        /// Overwrites each property of `a` with the matching property of `b` when that property is
        /// set, passing fill and stroke colors through the color cloner. Null properties in `b`
        /// never clear values in `a`, and a null `a` or `b` makes the call do nothing.
        /// </summary>
        public static void _mergeStyleOption(StyleOption a, StyleOption b)
        {
            if(a == null || b == null) return;

            // Targets implementing IStrokeStyle take the setter-based merge instead of direct
            // property assignment, and the method returns so the assignments below do not run for
            // them.
            if(a is IStrokeStyle)
            {
                _mergeToInternalStyleOption(a as IStrokeStyle, b);
                return;
            }

            if(b.strokeOpacity != null) a.strokeOpacity = b.strokeOpacity;
            if(b.Fill != null) a.Fill = ChartItemCloner._colorOptionCloneMarker._cloneOf(b.Fill);
            if(b.fillOpacity != null) a.fillOpacity = b.fillOpacity;
            if(b.stroke != null) a.stroke = ChartItemCloner._colorOptionCloneMarker._cloneOf(b.stroke);
            if(b.strokeWidth != null) a.strokeWidth = b.strokeWidth;
            if(b.strokeDasharray != null) a.strokeDasharray = b.strokeDasharray;
        }

        /// <summary>
        /// Does the same property-by-property merge as `_mergeStyleOption` but writes through the
        /// `_set` methods of IStrokeStyle.
        /// </summary>
        public static void _mergeToInternalStyleOption(IStrokeStyle a, StyleOption b)
        {
            if(a == null || b == null) return;

            if(b.strokeOpacity != null) a._setStrokeOpacity(b.strokeOpacity);
            if(b.Fill != null) a._setFill(ChartItemCloner._colorOptionCloneMarker._cloneOf(b.Fill));
            if(b.fillOpacity != null) a._setFillOpacity(b.fillOpacity);
            if(b.stroke != null) a._setStroke(ChartItemCloner._colorOptionCloneMarker._cloneOf(b.stroke));
            if(b.strokeWidth != null) a._setStrokeWidth(b.strokeWidth);
            if(b.strokeDasharray != null) a._setStrokeDasharray(b.strokeDasharray);
        }

        [SuppressMessage("ReSharper", "ConditionIsAlwaysTrueOrFalse")]
        public static bool _isStyleOptionEquals(StyleOption a, StyleOption? b)
        {
            if(ReferenceEquals(a, b)) return true;

            var fillA = a?.Fill;
            var fillB = b?.Fill;

            var fillOpacityA = a?.fillOpacity;
            var fillOpacityB = b?.fillOpacity;

            var strokeOpacityA = a?.strokeOpacity;
            var strokeOpacityB = b?.strokeOpacity;

            var strokeDasharrayA = a?.strokeDasharray;
            var strokeDasharrayB = b?.strokeDasharray;

            var strokeWidthA = a?.strokeWidth;
            var strokeWidthB = b?.strokeWidth;

            return fillOpacityA == fillOpacityB &&
                   ColorOptionComparer._colorOptionEqualityComparer._equalsWith(fillA, fillB) &&
                   ColorOptionComparer._colorOptionEqualityComparer._equalsWith(a?.stroke, b?.stroke) &&
                   strokeDasharrayA == strokeDasharrayB &&
                   strokeOpacityA == strokeOpacityB &&
                   NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(strokeWidthA, strokeWidthB);
        }

        [SuppressMessage("ReSharper", "ConditionIsAlwaysTrueOrFalse")]
        public static bool _isStyleOptionLineEquals(StyleOption a, StyleOption? b)
        {
            if(ReferenceEquals(a, b)) return true;

            var strokeA = a?.stroke;
            var strokeB = b?.stroke;

            var strokeOpacityA = a?.strokeOpacity;
            var strokeOpacityB = b?.strokeOpacity;

            var strokeDasharrayA = a?.strokeDasharray;
            var strokeDasharrayB = b?.strokeDasharray;

            var strokeWidthA = a?.strokeWidth;
            var strokeWidthB = b?.strokeWidth;

            return ColorOptionComparer._colorOptionEqualityComparer._equalsWith(strokeA, strokeB) &&
                   strokeDasharrayA == strokeDasharrayB &&
                   strokeOpacityA == strokeOpacityB &&
                   NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(strokeWidthA, strokeWidthB);
        }

        [SuppressMessage("ReSharper", "ConditionIsAlwaysTrueOrFalse")]
        public static bool _isStyleOptionLineWithBaseStyleEquals(StyleOption a, StyleOption? b, StyleOption? baseA, StyleOption? baseB)
        {
            // When `a` and `b` are the same reference, this returns true without looking at
            // `baseA` or `baseB`.
            if(ReferenceEquals(a, b)) return true;

            var strokeA = a?.stroke ?? baseA?.stroke;
            var strokeB = b?.stroke ?? baseB?.stroke;

            var strokeOpacityA = a?.strokeOpacity ?? baseA?.strokeOpacity;
            var strokeOpacityB = b?.strokeOpacity ?? baseB?.strokeOpacity;

            var strokeDasharrayA = a?.strokeDasharray ?? baseA?.strokeDasharray;
            var strokeDasharrayB = b?.strokeDasharray ?? baseB?.strokeDasharray;

            var strokeWidthA = a?.strokeWidth ?? baseA?.strokeWidth;
            var strokeWidthB = b?.strokeWidth ?? baseB?.strokeWidth;

            return ColorOptionComparer._colorOptionEqualityComparer._equalsWith(strokeA, strokeB) &&
                   strokeDasharrayA == strokeDasharrayB &&
                   strokeOpacityA == strokeOpacityB &&
                   strokeWidthA == strokeWidthB;
        }
    }

    internal class TextStyleOptionMerger
    {
        /// <summary>
        /// Copies each set text property of `b` onto `a` through its `_set` methods; unset
        /// properties in `b` leave `a` unchanged, and a null `a` or `b` does nothing.
        /// </summary>
        public static void _mergeToInternalTextStyleOption(IFontStyle a, TextStyleOption b)
        {
            if(a == null || b == null) return;

            if(b.opacity != null) a._setOpacity(b.opacity);
            if(b.color != null) a._setColor(b.color);
            if(b.fontFamily != null) a._setFontFamily(b.fontFamily);
            if(b.fontSize != null) a._setFontSize(b.fontSize);
            if(b.fontWeight != null) a._setFontWeight(b.fontWeight);
            if(b.fontStyle != null) a._setFontStyle(b.fontStyle);
            // A decoration object whose lineThrough, overline and underline are all null is
            // skipped, so an empty decoration never replaces the one already on `a`.
            if(b.textDecoration != null && (b.textDecoration.lineThrough != null || b.textDecoration.overline != null || b.textDecoration.underline != null))
                a._setTextDecoration(TextDecorationOptionCloner._textDecorationOptionCloneMarker._cloneOf(b.textDecoration));
            if(b.overflow != null) a._setOverflow(b.overflow);
            if(b.writingMode != null) a._setWritingMode(b.writingMode);
            if(b.alignment != null) a._setAlignment(b.alignment);
        }
    }

    internal class ValueOptionFactory
    {
        /// <summary>
        /// The three factories differ only in the type they set: each makes a new ValueOption2,
        /// stores the JSON element `b`, then sets the type and stores `a` unchanged as the value.
        /// </summary>
        public static ValueOption _starValueOption(double a, JsonElement? b)
        {
            var option = new ValueOption2(default(JsonElement?), default(bool?));
            option._setOption(b);
            option.Type = ValueOptionType.Star;
            option.value = a;
            return option;
        }

        public static ValueOption _pixelValueOption(double a, JsonElement? b)
        {
            var option = new ValueOption2(default(JsonElement?), default(bool?));
            option._setOption(b);
            option.Type = ValueOptionType.Pixel;
            option.value = a;
            return option;
        }

        public static ValueOption _percentageValueOption(double a, JsonElement? b)
        {
            var option = new ValueOption2(default(JsonElement?), default(bool?));
            option._setOption(b);
            option.Type = ValueOptionType.Percentage;
            option.value = a;
            return option;
        }

        /// <summary>
        /// Trims and lowercases `a`, takes the leading numeric prefix, and requires the rest of the
        /// string to equal the unit `b` exactly; otherwise it returns NaN. For example, " 12.5PX "
        /// with unit "px" gives prefix "12.5" and remainder "px", so the result is 12.5, while
        /// "12.5px" with unit "" leaves "px" as the remainder and gives NaN.
        /// </summary>
        public static double _parseValueWithUnit(string a, string b)
        {
            a = StringUtil.toLowerCase(StringUtil.Trim(a));
            // The pattern accepts digits with an optional decimal point but no sign or exponent,
            // so "-5px" leaves "-5px" as the remainder and fails to parse.
            JsRegExp regex = new JsRegExp("^\\d*\\.?\\d*", "");
            MatchResult match = StringUtil.match(a, regex);
            if(match == null || StringUtil.slice(a, ArrayExtensions.Get<string>(match, 0).Length) != b) return double.NaN;
            return NumberUtil.parseFloat(ArrayExtensions.Get<string>(match, 0));
        }

        /// <summary>
        /// NaN returns null. A number below the minimum, or equal to it when the minimum is
        /// exclusive, becomes a pixel value, and the maximum works the same way on the high side;
        /// anything in range becomes a percentage with the number kept as given. With a minimum of
        /// 0 and a maximum of 1, both inclusive, 0.5 becomes percentage 0.5 and 20 becomes pixel
        /// 20.
        /// </summary>
        public static ValueOption? _parseNumberPixelPercentageValueOption(
            double a,
            JsonElement? b,
            double? minPixelValue,
            double? maxPixelValue,
            bool inclusiveMinPixelValue,
            bool inclusiveMaxPixelValue)
        {
            if(!double.IsNaN(a))
            {
                if(minPixelValue != null)
                {
                    if(a < (double)minPixelValue) return _pixelValueOption(a, b);
                    if(!inclusiveMinPixelValue && a == (double)minPixelValue) return _pixelValueOption(a, b);
                }

                if(maxPixelValue != null)
                {
                    if(a > (double)maxPixelValue) return _pixelValueOption(a, b);
                    if(!inclusiveMaxPixelValue && a == (double)maxPixelValue) return _pixelValueOption(a, b);
                }

                return _percentageValueOption(a, b);
            }
            return null;
        }

        /// <summary>
        /// Tries "px", then "%", then a bare number. "50%" becomes percentage 0.5 because the
        /// percent form is divided by 100, while a bare number goes through the range rules of
        /// `_parseNumberPixelPercentageValueOption`.
        /// </summary>
        public static ValueOption? _parseStringPixelPercentageValueOption(
            string a,
            JsonElement? b,
            double? minPixelValue,
            double? maxPixelValue,
            bool inclusiveMinPixelValue,
            bool inclusiveMaxPixelValue)
        {
            ValueOption? parsed;

            // try parse to pixel
            {
                var value = _parseValueWithUnit(a, "px");
                if(!double.IsNaN(value) && (parsed = _pixelValueOption(value, b)) != null) return parsed;
            }
            // try parse to percentage
            {
                var value = _parseValueWithUnit(a, "%");
                if(!double.IsNaN(value) && (parsed = _percentageValueOption(value / 100, b)) != null) return parsed;
            }
            // try parse to number
            {
                var value = _parseValueWithUnit(a, "");
                if(!double.IsNaN(value)) return _parseNumberPixelPercentageValueOption(value, b, minPixelValue, maxPixelValue, inclusiveMinPixelValue, inclusiveMaxPixelValue);
            }

            return null;
        }

        /// <summary>
        /// Accepts only strings with an explicit "px" or "%" unit, so a bare "10" returns null.
        /// </summary>
        public static ValueOption? _parseStringWithUnitPixelPercentageValueOption(
            string a,
            JsonElement? b)
        {
            ValueOption? parsed;

            // try parse to pixel
            {
                double value = _parseValueWithUnit(a, "px");
                if(!double.IsNaN(value) && (parsed = _pixelValueOption(value, b)) != null) return parsed;
            }
            // try parse to percentage
            {
                double value = _parseValueWithUnit(a, "%");
                if(!double.IsNaN(value) && (parsed = _percentageValueOption(value / 100, b)) != null) return parsed;
            }

            return null;
        }

        /// <summary>
        /// Accepts "px" or a bare number, and both give a pixel value: "10px" and "10" each become
        /// pixel 10. A "%" string returns null.
        /// </summary>
        public static ValueOption? _parseStringPixelValueOption(
            string a,
            JsonElement? b)
        {
        	ValueOption? parsed;
        	double value = _parseValueWithUnit(a, "px");
            if(!double.IsNaN(value) && (parsed = _pixelValueOption(value, b)) != null) return parsed;
            value = _parseValueWithUnit(a, "");
            if(!double.IsNaN(value) && (parsed = _pixelValueOption(value, b)) != null) return parsed;
            return null;
        }

        /// <summary>
        /// "50%" is divided by 100 and becomes 0.5, but a bare number is not divided, so "50"
        /// becomes percentage 50 and only "0.5" matches "50%".
        /// </summary>
        public static ValueOption? _parseStringPercentageValueOption(
            string a,
            JsonElement? b)
        {
            ValueOption? parsed;
            double value = _parseValueWithUnit(a, "%");
            if(!double.IsNaN(value) && (parsed = _percentageValueOption(value / 100, b)) != null) return parsed;
            value = _parseValueWithUnit(a, "");
            if(!double.IsNaN(value) && (parsed = _percentageValueOption(value, b)) != null) return parsed;
            return null;
        }
    }

    internal class FormatOptionCloner : ICloner<IValueFormat>
    {
        /// <summary>
        /// Uses the value's own `clone` when it implements ICloneable&lt;IValueFormat&gt;.
        /// Otherwise it builds a NamedValueOption with the source's strict mode, or null strict
        /// mode when the source does not implement IStrictModeOption, then copies the option, type
        /// and value.
        /// </summary>
        public IValueFormat _cloneOf(IValueFormat a)
        {
            if(a is ICloneable<IValueFormat>) return ((ICloneable<IValueFormat>)a).clone();

            bool? strictMode = a is IStrictModeOption ? ((IStrictModeOption)a)._strictMode : null;
            var result = new NamedValueOption(default(JsonElement?), strictMode);
            result._setOption(a.option());
            result.type = a.type;
            result.value = a.value;
            return result;
        }

        /// <summary>
        /// Single shared instance, since the cloner holds no state of its own.
        /// </summary>
        public static readonly FormatOptionCloner _formatOptionCloneMarker = new FormatOptionCloner();
    }
}
