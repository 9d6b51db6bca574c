/*
 * Defines how chart color options and their parts (gradient stops, gradient positions, content
 * patterns, fill/stroke styles) are deep-copied, compared for equality and validated. Each cloner
 * hands off to the option's own clone() when it has one. Otherwise it builds a concrete option,
 * copies the strict-mode flag and the raw option, then copies or recursively clones each field.
 * Comparers first check reference identity, then null, then compare fields, nesting through each
 * other for composite options. Validators either pass a value through, report an error through
 * ThrowValidationError, or fill in defaults, sometimes by changing the passed object.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Text.Json;
    using GrapeCity.DataVisualization.Chart;
    using GrapeCity.DataVisualization.Options;

    #region option type comparer
    internal class ColorOptionComparer : IEquatable<IColorOption>
    {
        /// <summary>
        /// Shared instance used for single color options and by PatternColorOptionComparer when it
        /// compares a pattern's inner color.
        /// </summary>
        public static readonly ColorOptionComparer _colorOptionEqualityComparer =
            new ColorOptionComparer();

        public static readonly ListEqualityComparer<IColorOption> _colorOptionArrayEqualityComparer =
            new ListEqualityComparer<IColorOption>(_colorOptionEqualityComparer);

        /// <summary>
        /// Dispatches on the runtime kind of both arguments; the first branch where both match
        /// decides the result. Two options of different kinds, such as a pattern and a linear
        /// gradient, fall through every branch and compare unequal. Two nulls are equal through the
        /// reference check.
        /// </summary>
        public bool _equalsWith(IColorOption a, IColorOption b)
        {
            if (object.ReferenceEquals(a, b))
            {
                return true;
            }

            if (a == null || b == null)
            {
                return false;
            }

            if (a is PatternColorOption patternColorOption1 && b is PatternColorOption patternColorOption2)
            {
                return PatternColorOptionComparer.Instance._equalsWith(
                    patternColorOption1,
                    patternColorOption2);
            }

            // The pattern check runs before this one, so two pattern options are always judged by
            // the pattern comparer, even if they also count as IColorFill.
            if (a is IColorFill solidColorOption1 && b is IColorFill solidColorOption2)
            {
                return SolidColorOptionComparer.Instance._equalsWith(
                    solidColorOption1,
                    solidColorOption2);
            }

            if (a is LinearGradientOption linearGradientOption1 && b is LinearGradientOption linearGradientOption2)
            {
                return GradientOptionComparer.Instance._equalsWith(
                    linearGradientOption1,
                    linearGradientOption2);
            }

            // Radial gradients use the general chart option comparer rather than a radial-specific
            // one.
            if (a is RadialGradientOption radialGradientOption1 && b is RadialGradientOption radialGradientOption2)
            {
                return ChartOptionEqualityComparer.Instance._equalsWith(
                    radialGradientOption1,
                    radialGradientOption2);
            }

            return false;
        }
    }
    #endregion

    internal class ColorOptionValidator : ValidatorBase<IColorOption>
    {
        /// <summary>
        /// Set once by the constructor; each flag lets one non-solid color kind pass validation.
        /// All three are off by default, so only solid fills pass.
        /// </summary>
        private readonly bool _allowLinearGradient;
        private readonly bool _allowRadialGradient;
        private readonly bool _allowPatternColor;

        public ColorOptionValidator(
            bool nullable,
            bool allowLinearGradient = false,
            bool allowRadialGradient = false,
            bool allowPatternColor = false)
            : base(nullable)
        {
            _allowLinearGradient = allowLinearGradient;
            _allowRadialGradient = allowRadialGradient;
            _allowPatternColor = allowPatternColor;
        }

        /// <summary>
        /// Null comes back as null here whatever the nullable flag is. Solid fills always pass, and
        /// each other kind passes only when its flag is set.
        /// </summary>
        public override IColorOption validate(IColorOption value, string path, object context)
        {
            if (value == null)
            {
                return null;
            }

            if (value is IColorFill)
            {
                return value;
            }

            if (_allowLinearGradient && value is LinearGradientOption)
            {
                return value;
            }

            if (_allowRadialGradient && value is RadialGradientOption)
            {
                return value;
            }

            if (_allowPatternColor && value is PatternColorOption)
            {
                return value;
            }

            // The rejected value is serialized to JSON for the error report. If
            // ThrowValidationError returns instead of throwing, the caller receives null in place
            // of the invalid option.
            this.ThrowValidationError(JsonHelper.SerializeToJsonElement(value), path, context, ErrorCode.OptionIsInvalid);
            return null;
        }
    }

    #region option clone maker

    internal class ColorStopCloner : ICloner<IGradientStop2>
    {
        public static readonly ColorStopCloner Instance = new ColorStopCloner();

        /// <summary>
        /// A stop that can clone itself does so. Otherwise a ColorStop3 is built that keeps the
        /// source's strict mode (the default when the source has none), its raw option, color and
        /// stop position.
        /// </summary>
        public IGradientStop2 _cloneOf(IGradientStop2 colorStop)
        {
            if (colorStop is ICloneable<IGradientStop2> cloneable)
            {
                return cloneable.clone();
            }

            var strictMode = (colorStop is IStrictModeOption optionNode) ? optionNode._strictMode : default;
            var json = new ColorStop3(default(JsonElement?), strictMode);
            json._setOption(colorStop.option());
            json.color = colorStop.color;
            json.stop = colorStop.stop;

            return json;
        }
    }
    #endregion

    #region option type comparer
    internal class ColorStopComparer2 : IEquatable<IGradientStop2>
    {
        public static readonly ColorStopComparer2 Instance = new ColorStopComparer2();

        public static readonly ListEqualityComparer<IGradientStop2> ArrayComparer =
         new ListEqualityComparer<IGradientStop2>(Instance);

        /// <summary>
        /// Two stops are equal when their stop positions match under the nullable-double comparer
        /// and their color strings match under the string comparer.
        /// </summary>
        public bool _equalsWith(IGradientStop2 l, IGradientStop2 r)
        {
            if (object.ReferenceEquals(l, r))
            {
                return true;
            }

            if (l == null || r == null)
            {
                return false;
            }

            return NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(l.stop, r.stop) &&
                StringEqualityComparer._stringEqualityComparer._equalsWith(l.color, r.color);
        }
    }
    #endregion

    #region option clone maker
    internal class SolidColorOptionCloner : ICloner<IColorFill>
    {
        public static readonly SolidColorOptionCloner Instance =
                new SolidColorOptionCloner();

        /// <summary>
        /// Copies only the color string and raw option onto a new ColorValue2. A fill with its own
        /// clone() uses that instead.
        /// </summary>
        public IColorFill _cloneOf(IColorFill colorFill)
        {
            if (colorFill is ICloneable<IColorFill> cloneable)
            {
                return cloneable.clone();
            }

            var strictMode = (colorFill is IStrictModeOption optionNode) ? optionNode._strictMode : default;
            var json = new ColorValue2(default(JsonElement?), strictMode, null);
            json._setOption(colorFill.option());
            json.color = colorFill.color;
            return json;
        }
    }
    #endregion

    #region option type comparer
    internal class SolidColorOptionComparer : IEquatable<IColorFill>
    {
        public static readonly SolidColorOptionComparer Instance = new SolidColorOptionComparer();

        public bool _equalsWith(IColorFill l, IColorFill r)
        {
            if (object.ReferenceEquals(l, r))
            {
                return true;
            }

            if (l == null || r == null)
            {
                return false;
            }

            // ColorType is compared as well as the color string, so two fills with the same color
            // text but different color types are unequal.
            return l.ColorType == r.ColorType &&
                StringEqualityComparer._stringEqualityComparer._equalsWith(l.color, r.color);
        }
    }
    #endregion

    #region attribute
    [System.AttributeUsage(System.AttributeTargets.Property, AllowMultiple = false, Inherited = false)]
    internal class ValidatorAttribute : System.Attribute
    {
        /// <summary>
        /// Backing fields for the read-only properties below. They are set only in the constructor
        /// through the private setters.
        /// </summary>
        private System.Type _validatorType;
        private object[] _validatorArguments;

        public ValidatorAttribute(System.Type validatorType, params object[] validatorArguments)
        {
            ValidatorType = validatorType;
            // A null params array becomes an empty one, so code reading ValidatorArguments can
            // enumerate it without a null check.
            ValidatorArguments = validatorArguments ?? new object[0];
        }

        public System.Type ValidatorType { get => _validatorType; private set => _validatorType = value; }
        public object[] ValidatorArguments { get => _validatorArguments; private set => _validatorArguments = value; }
    }
    #endregion

    #region option clone maker
    internal class GradientPositionCloner : ICloner<IGradientPosition>
    {
        public static readonly GradientPositionCloner Instance = new GradientPositionCloner();

        /// <summary>
        /// Copies keyword and offset onto a new GradientStop, carrying over strict mode and the raw
        /// option, unless the position clones itself.
        /// </summary>
        public IGradientPosition _cloneOf(IGradientPosition position)
        {
            if (position is ICloneable<IGradientPosition> cloneable)
            {
                return cloneable.clone();
            }

            var strictMode = (position is IStrictModeOption optionNode) ? optionNode._strictMode : default;
            var json = new GradientStop(default(JsonElement?), strictMode);
            json._setOption(position.option());
            json.keyword = position.keyword;
            json.offset = position.offset;
            return json;
        }
    }
    #endregion

    #region option type comparer
    internal class GradientPositionComparer : IEquatable<IGradientPosition>
    {
        public static readonly GradientPositionComparer Instance = new GradientPositionComparer();

        public static readonly ListEqualityComparer<IGradientPosition> ArrayComparer =
           new ListEqualityComparer<IGradientPosition>(Instance);

        public bool _equalsWith(IGradientPosition a, IGradientPosition b)
        {
            if (object.ReferenceEquals(a, b))
            {
                return true;
            }

            if (a == null || b == null)
            {
                return false;
            }

            // Keywords are compared with ==. Offsets go through the nullable-double comparer, so
            // two missing offsets count as equal.
            return a.keyword == b.keyword &&
                NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(a.offset, b.offset);
        }
    }
    #endregion

    #region option type validator
    internal class GradientPositionListValidator : ValidatorBase<List<IGradientPosition>>
    {
        public GradientPositionListValidator(
            bool nullable = true)
            : base(nullable)
        {
        }

        /// <summary>
        /// Normalizes a gradient's start/end positions to exactly two entries with the start side
        /// first. Null or empty lists are returned unchanged. The input list itself is modified
        /// (truncated, extended or reversed) and returned, except on the two conflict cases, which
        /// return a fresh empty list.
        /// </summary>
        public override List<IGradientPosition> validate(List<IGradientPosition> value, string path, object context)
        {
            if (value == null || value.Count == 0)
            {
                return value;
            }

            // More than two positions: the whole list is reported as invalid. The list is then
            // spliced at index 2 so only the first two positions are carried into the checks
            // below.
            if (value.Count > 2)
            {
                var errorOptions = new List<JsonElement>();

                foreach (var position in value)
                {
                    ArrayExtensions.Append(errorOptions, JsonHelper.SerializeToJsonElement(position));
                }

                ThrowValidationError(errorOptions, path, context, ErrorCode.OptionIsInvalid);

                ArrayExtensions.splice(value, 2, null);
            }

            // One position gets an opposite-side partner with offset 0. Left or Top gains Right,
            // and Right or Bottom gains Left. Example: [Top] becomes [Top, Right(0)]. Any other
            // keyword gains a GradientStop with unset keyword and offset. Because this step always
            // leaves two entries, the next block runs as well.
            if (value.Count == 1)
            {
                IGradientPosition complement = new GradientStop(default(JsonElement?), default(bool?));
                var existingKeyword = value[0].keyword;

                if (existingKeyword == GradientPositionKeyword.Left ||
                    existingKeyword == GradientPositionKeyword.Top)
                {
                    complement.keyword = GradientPositionKeyword.Right;
                    complement.offset = 0;
                }
                else if (existingKeyword == GradientPositionKeyword.Right ||
                    existingKeyword == GradientPositionKeyword.Bottom)
                {
                    complement.keyword = GradientPositionKeyword.Left;
                    complement.offset = 0;
                }

                ArrayExtensions.Append(value, complement);
            }

            if (value.Count == 2)
            {
                var firstKeyword = value[0].keyword;
                var secondKeyword = value[1].keyword;

                // Both positions on the start side (Left/Top) conflict. The second keyword's
                // string form is reported, and an empty list replaces the input.
                if ((firstKeyword == GradientPositionKeyword.Left || firstKeyword == GradientPositionKeyword.Top) &&
                    (secondKeyword == GradientPositionKeyword.Left || secondKeyword == GradientPositionKeyword.Top))
                {
                    var keyword = OptionEnumConverters._toStringFromGradientPositionKeyword(value[1].keyword);
                    ThrowValidationError(keyword, path, context, ErrorCode.OptionIsInvalidInArrayWithType2);
                    return new List<IGradientPosition>();
                }

                // An end-side first position is either a conflict (the second is also
                // Right/Bottom) or is swapped in place. Example: [Right, Left] is reversed to
                // [Left, Right], so the start side is always first in the returned list.
                if (firstKeyword == GradientPositionKeyword.Right || firstKeyword == GradientPositionKeyword.Bottom)
                {
                    if (secondKeyword == GradientPositionKeyword.Right || secondKeyword == GradientPositionKeyword.Bottom)
                    {
                        var keyword = OptionEnumConverters._toStringFromGradientPositionKeyword(value[1].keyword);
                        ThrowValidationError(keyword, path, context, ErrorCode.OptionIsInvalidInArrayWithType2);
                        return new List<IGradientPosition>();
                    }

                    ArrayExtensions.reverse(value);
                }

                return value;
            }

            // Reached only when the list holds neither zero nor two entries after the steps above.
            ThrowValidationError(value, path, context, ErrorCode.OptionIsInvalid);
            return value;
        }
    }
    #endregion

    #region option clone maker
    internal class GradientOptionCloner : ICloner<LinearGradientOption>
    {
        public static readonly GradientOptionCloner Instance = new GradientOptionCloner();

        /// <summary>
        /// Builds a GradientOptions copy with the same angle. Each color stop is cloned through
        /// ColorStopCloner, and null entries stay null in the same slots. A null stop list stays
        /// unset on the clone rather than becoming empty.
        /// </summary>
        public LinearGradientOption _cloneOf(LinearGradientOption gradient)
        {
            if (gradient is ICloneable<LinearGradientOption> cloneable)
            {
                return cloneable.clone();
            }

            var strictMode = (gradient is IStrictModeOption optionNode) ? optionNode._strictMode : default;
            var clone = new GradientOptions(default(JsonElement?), strictMode);
            clone._setOption(gradient.option());
            clone.angle = gradient.angle;

            if (gradient.colorStops != null)
            {
                var colorStops = new List<IGradientStop2>();
                foreach (var colorStop in gradient.colorStops)
                {
                    ArrayExtensions.Append(colorStops, colorStop == null ? null :
                                   ColorStopCloner.Instance._cloneOf(colorStop));
                }

                clone.colorStops = colorStops;
            }

            return clone;
        }
    }
    #endregion

    #region option type comparer
    internal class GradientOptionComparer : IEquatable<LinearGradientOption>
    {
        public static readonly GradientOptionComparer Instance =
            new GradientOptionComparer();

        public bool _equalsWith(LinearGradientOption a, LinearGradientOption b)
        {
            if (object.ReferenceEquals(a, b))
            {
                return true;
            }

            if (a == null || b == null)
            {
                return false;
            }

            // Gradients are equal when color type, angle and the stop lists all match. The stop
            // lists are compared element by element with ColorStopComparer2.
            return a.ColorType == b.ColorType &&
                NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(a.angle, b.angle) &&
                ColorStopComparer2.ArrayComparer._equalsWith(a.colorStops, b.colorStops);
        }
    }
    #endregion

    #region option clone maker
    internal class ContentOptionCloner : ICloner<ContentOption>
    {
        public static readonly ContentOptionCloner Instance = new ContentOptionCloner();

        /// <summary>
        /// The style is deep-cloned with the shared style cloner. The content value is copied by
        /// assignment onto the new StyleOptions.
        /// </summary>
        public ContentOption _cloneOf(ContentOption contentOption)
        {
            if (contentOption is ICloneable<ContentOption> cloneable)
            {
                return cloneable.clone();
            }

            var strictMode = (contentOption is IStrictModeOption optionNode) ? optionNode._strictMode : default;
            var clone = new StyleOptions(default(JsonElement?), strictMode);
            clone._setOption(contentOption.option());

            clone.style = contentOption.style == null ? null :
                        StyleOptionCloner._styleOptionCloneMaker._cloneOf(contentOption.style);

            clone.content = contentOption.content;
            return clone;
        }
    }
    #endregion

    #region option type comparer
    internal class ContentOptionComparer : IEquatable<ContentOption>
    {
        public static readonly ContentOptionComparer Instance =
          new ContentOptionComparer();

        public static readonly ListEqualityComparer<ContentOption> ArrayComparer =
           new ListEqualityComparer<ContentOption>(Instance);

        public bool _equalsWith(ContentOption l, ContentOption r)
        {
            if (object.ReferenceEquals(l, r))
            {
                return true;
            }

            if (l == null || r == null)
            {
                return false;
            }

            // Content is compared with ==. Styles go through the default style comparer, which
            // receives the styles even when they are null.
            return l.content == r.content &&
                   StyleOptionEqualityComparer._defaultEqualityComparer._equalsWith(l.style, r.style);
        }
    }
    #endregion

    #region option type validator
    internal class FillStrokeOptionsValidator : ValidatorBase<StyleOption>
    {
        public FillStrokeOptionsValidator(
            bool nullable = true)
            : base(nullable)
        {
        }

        /// <summary>
        /// Pattern colors are not accepted for fill or stroke and are reported, but the value is
        /// not cleared here. Missing values are then filled in on the passed object itself: fill
        /// becomes the CSS "none" color, stroke width 0 and stroke "black". Example: a style with
        /// only a stroke width of 2 comes back with fill "none", width 2 and stroke "black". A null
        /// style stays null.
        /// </summary>
        public override StyleOption validate(StyleOption value, string path, object context)
        {
            if (value == null)
            {
                return null;
            }

            if (value.Fill != null)
            {
                if (value.Fill is PatternColorOption)
                {
                    ThrowValidationError(value.Fill, path, context, ErrorCode.OptionIsInvalid);
                }
            }

            if (value.stroke != null)
            {
                if (value.stroke is PatternColorOption)
                {
                    ThrowValidationError(value.stroke, path, context, ErrorCode.OptionIsInvalid);
                }
            }

            // The defaults are applied after the pattern checks, so a default value is never
            // itself checked for being a pattern.
            if (value.Fill == null)
            {
                value.Fill = CssColorOptionFactory._buildCssColorOptionFromCss("none");
            }

            if (!value.strokeWidth.HasValue)
            {
                value.strokeWidth = 0;
            }

            if (value.stroke == null)
            {
                value.stroke = CssColorOptionFactory._buildCssColorOptionFromCss("black");
            }

            return value;
        }
    }
    #endregion

    #region option clone maker
    internal class PatternColorOptionCloner : ICloner<PatternColorOption>
    {
        public static readonly PatternColorOptionCloner Instance = new PatternColorOptionCloner();

        /// <summary>
        /// Clones a pattern color in depth. The inner color goes through the shared color cloner,
        /// and each pattern entry goes through ContentOptionCloner, keeping null entries and list
        /// length. A null pattern list is left unset on the new ColorOptions.
        /// </summary>
        public PatternColorOption _cloneOf(PatternColorOption patternColor)
        {
            if (patternColor is ICloneable<PatternColorOption> cloneable)
            {
                return cloneable.clone();
            }

            var strictMode = (patternColor is IStrictModeOption optionNode) ? optionNode._strictMode : default;
            var json = new ColorOptions(default(JsonElement?), strictMode);
            json._setOption(patternColor.option());

            json.color = patternColor.color == null ? null :
                          ChartItemCloner._colorOptionCloneMarker._cloneOf(patternColor.color);

            if (patternColor.pattern != null)
            {
                var patterns = new List<ContentOption>();
                foreach (var pattern in patternColor.pattern)
                {
                    ArrayExtensions.Append(patterns, pattern == null ? null :
                                ContentOptionCloner.Instance._cloneOf(pattern));
                }

                json.pattern = patterns;
            }

            return json;
        }
    }
    #endregion

    #region option type comparer
    internal class PatternColorOptionComparer : IEquatable<PatternColorOption>
    {
        public static readonly PatternColorOptionComparer Instance =
            new PatternColorOptionComparer();

        public bool _equalsWith(PatternColorOption a, PatternColorOption b)
        {
            if (object.ReferenceEquals(a, b))
            {
                return true;
            }

            if (a == null || b == null)
            {
                return false;
            }

            // Pattern equality combines color type, the inner color through ColorOptionComparer,
            // and the pattern lists element by element through ContentOptionComparer.
            return a.ColorType == b.ColorType &&
                   ColorOptionComparer._colorOptionEqualityComparer._equalsWith(a.color, b.color) &&
                   ContentOptionComparer.ArrayComparer._equalsWith(a.pattern, b.pattern);
        }
    }
    #endregion
}
