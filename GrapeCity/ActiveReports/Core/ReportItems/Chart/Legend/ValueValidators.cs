/*
 * Validators for chart legend option values: each validate call takes a candidate value, the
 * property name and the owning component, and returns the value to keep, a substitute, or null.
 * Rejections are reported through ThrowValidationError, and the code after each such call supplies
 * the result used when that call returns. Most validators map null input to null, but
 * NullableIntRangeValidator returns its configured default instead, and IntRangeValidator wraps it
 * for non-nullable ints. List validators clamp, truncate or filter their input, and the
 * ISchemaDescribable classes also describe their accepted values as a JSON schema.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
#nullable enable
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Accepts a font weight given as text. A number that EnumHelper maps to a FontWeight member
    /// comes back as that member's string, any other number from 1 to 15 comes back as its own
    /// text, and non-numeric text is kept only when it names a member.
    /// </summary>
    internal class FontWeightValidator :
        ValidatorBase<string?>, ISchemaDescribable
    {
        public FontWeightValidator(bool throwExceptions) : base(throwExceptions) { }

        override public string? validate(string? v, string propName, object component)
        {
            if (v == null) return null;

            // When the pattern matches, only the text before the match is parsed and isNative is
            // set; the flag changes only which value an error reports. For example, a match
            // starting at index 3 keeps just the first three characters.
            var isNative = false; var match = StringUtil.match(v, new JsRegExp("00", ""));
            if (match != null)
            {
                v = StringUtil.substring(v, 0, match.index);
                isNative = true;
            }

            var numVal = NumberUtil.parseFloat(v);
            if (!NumberUtil.isNaN(numVal))
            {
                var val = EnumHelper._toEnumValueOrNull(numVal, typeof(FontWeight));
                if (val != null) return EnumHelper._toEnumStringFromEnumValue(val.Value, typeof(FontWeight));
                
                // Reached only when no enum member matches; a number below 1 or above 15 falls
                // through to the error, and the method returns null.
                if (1 <= numVal && numVal <= 15) return v;
            }
            else if (EnumHelper._toEnumValueOrNull(v, typeof(FontWeight)) != null) return v;

            // A native value is reported as the parsed number, any other value as the possibly
            // shortened text.
            if (isNative)
                ThrowValidationError(numVal, propName, component, ErrorCode.ValueOutOfRange);
            else
                ThrowValidationError(v, propName, component, ErrorCode.ValueOutOfRange);

            return null;
        }

        public JsonSchemaDescription _getJsonSchemaDescription() =>
            new StringSchema("#/FontWeightEnum");
    }

    /// <summary>
    /// Accepts animation settings whose duration is absent or strictly positive. A duration of 0 or
    /// -1 is reported and yields null, while 0.5 passes and the whole object is returned unchanged.
    /// </summary>
    internal class DurationValidator : ValidatorBase<IAnimationScaled?>
    {
        public DurationValidator(bool throwExceptions) : base(throwExceptions) { }

        override public IAnimationScaled? validate(IAnimationScaled? v, string propName, object component)
        {
            if (v == null)
                return null;

            if (v.duration != null && !(v.duration > 0.0))
            {
                ThrowValidationError(v.duration, propName, component, ErrorCode.ValueOutOfRange);
                return null;
            }

            return v;
        }
    }

    /// <summary>
    /// Accepts numbers in the closed range 0 to 1. NaN and values outside it, such as -0.1 or 1.5,
    /// are reported and yield null; the schema states the same two bounds.
    /// </summary>
    internal class MinimumDoubleValidator :
        ValidatorBase<double?>, ISchemaDescribable
    {
        public MinimumDoubleValidator(bool throwExceptions) : base(throwExceptions) { }

        override public double? validate(double? v, string propName, object component)
        {
            if (v == null) return null;

            if (!NumberUtil.isNaN(v))
            {
                if (0.0 <= v.Value && v.Value <= 1.0)
                {
                    return v;
                }
            }

            ThrowValidationError(v, propName, component, ErrorCode.ValueOutOfRange);

            return null;
        }

        public JsonSchemaDescription _getJsonSchemaDescription() =>
            new NumberSchema(0.0, 1.0, false, false);
    }

    /// <summary>
    /// Keeps an int within optional inclusive bounds, checking the lower bound first. Null yields
    /// _deflt. A value below _min or above _max is reported and replaced by the broken bound when
    /// _mirror is set, else by _deflt. With min 1, max 10 and mirror on, 0 becomes 1 and 12 becomes
    /// 10; without mirror and with default 5, both become 5.
    /// </summary>
    internal class NullableIntRangeValidator : ValidatorBase<int?>, ISchemaDescribable
    {
        private readonly int? _deflt;
        private readonly int? _min;
        private readonly int? _max;
        private bool _mirror;

        public NullableIntRangeValidator(
            bool throwExceptions,
            int? deflt = null,
            int? min = null,
            int? max = null,
            bool mirror = false) : base(throwExceptions)
        {
            _deflt = deflt;
            _min = min;
            _max = max;
            _mirror = mirror;
        }

        override public int? validate(int? v, string propName, object component)
        {
            if (v == null)
                return _deflt;

            if (_min != null)
            {
                if (v.Value < _min.Value)
                {
                    ThrowValidationError(v, propName, component, ErrorCode.ValueMustBeGreaterOrEqualTo, _min);
                    return _mirror ? _min : _deflt;
                }
            }
            if (_max != null)
            {
                if (v.Value > _max.Value)
                {
                    ThrowValidationError(v, propName, component, ErrorCode.ValueMustBeLessOrEqualTo, _max);
                    return _mirror ? _max : _deflt;
                }
            }
            return v;
        }

        public JsonSchemaDescription _getJsonSchemaDescription() =>
            new IntegerSchema(_min, _max, false, false);
    }

    /// <summary>
    /// Non-nullable form of NullableIntRangeValidator, built with the same settings and sharing its
    /// schema.
    /// </summary>
    internal class IntRangeValidator : ValidatorBase<int>, ISchemaDescribable
    {
        private NullableIntRangeValidator _validator;

        public IntRangeValidator(
            bool throwExceptions,
            int? deflt = null,
            int? min = null,
            int? max = null,
            bool mirror = false) : base(throwExceptions)
        {
            _validator = new NullableIntRangeValidator(throwExceptions, deflt, min, max, mirror);
        }

        /// <summary>
        /// The inner validator returns null only for an out-of-range value with no substitute,
        /// which happens when mirror is off and no default was given. That null becomes a
        /// ChartErrorException whose code comes from EmbeddedArrays.
        /// </summary>
        override public int validate(int v, string propName, object component) =>
            _validator.validate(v, propName, component) ?? throw new ChartErrorException((ErrorCode)EmbeddedArrays.GetInt(34));

        public JsonSchemaDescription _getJsonSchemaDescription() =>
            _validator._getJsonSchemaDescription();
    }

    /// <summary>
    /// Rejects only exactly 0 and NaN; negative values and infinities pass unchanged.
    /// </summary>
    internal class NullableDoubleEqualityValidator : ValidatorBase<double?>
    {
        public NullableDoubleEqualityValidator(bool throwExceptions) : base(throwExceptions) { }

        override public double? validate(double? v, string propName, object component)
        {
            if (v == null)
                return null;

            if (!NumberUtil.isNaN(v))
            {
                if (v.Value != 0.0)
                {
                    return v;
                }
            }

            ThrowValidationError(v, propName, component, ErrorCode.ValueOutOfRange);

            return null;
        }
    }

    /// <summary>
    /// Clamps every non-null entry into the range -4320 to 4320 and reports each entry it changes;
    /// for example, 5000 is reported and stored as 4320. Clamped values are written back into the
    /// input list, which is then returned, and null entries stay where they are.
    /// </summary>
    internal class NullableDoubleListValidator : ValidatorBase<List<double?>?>
    {
        public NullableDoubleListValidator(bool throwExceptions = true) : base(throwExceptions) { }

        override public List<double?>? validate(List<double?>? v, string propName, object component)
        {
            if (v == null)
                return null;

            for (int i = 0; i < v.Count; ++i)
            {
                var m = ArrayExtensions.Get(v, i);

                if (m != null)
                {
                    if (m.Value < -4320)
                    {
                        ThrowValidationError(m, propName, component, ErrorCode.ValueMustBeGreaterOrEqualTo, -4320);

                        ArrayExtensions.Set(v, i, (double?)-4320);
                    }
                    else if (m.Value > 4320)
                    {
                        ThrowValidationError(m, propName, component, ErrorCode.ValueMustBeLessOrEqualTo, 4320);

                        ArrayExtensions.Set(v, i, (double?)4320);
                    }
                }
            }
            return v;
        }
    }

    /// <summary>
    /// Returns a new list holding the leading run of ranges whose offsets strictly increase.
    /// Scanning stops at the first null item. A later item with a missing or NaN offset is appended
    /// as the last entry. Any other break in order is reported with the previous offset and ends
    /// the scan. Offsets 0, 5, 3 give 0 and 5 plus an error for 3; offsets 0, null, 7 give 0 and
    /// the null-offset item, and 7 is dropped.
    /// </summary>
    internal class DataPointListValidator : ValidatorBase<List<ILegendRange>?>
    {
        public DataPointListValidator(bool throwExceptions = true) : base(throwExceptions) { }

        override public List<ILegendRange>? validate(List<ILegendRange>? v, string propName, object component)
        {
            if (v == null)
                return null;

            var pointsNow = new List<ILegendRange>();

            // Starting from double.MinValue lets any first offset above it pass. A first item
            // without an offset is reported with this value, and the result is empty.
            var prev = double.MinValue;
            foreach (var point in v)
            {
                if (point == null)
                    break;

                if (point.Offset != null)
                    if (!NumberUtil.isNaN(point.Offset.Value))
                        if (point.Offset.Value > prev)
                        {
                            ArrayExtensions.Append(pointsNow, point);
                            prev = point.Offset.Value;
                            continue;
                        }

                if (pointsNow.Count > 0 && (point.Offset == null || NumberUtil.isNaN(point.Offset.Value)))
                {
                    ArrayExtensions.Append(pointsNow, point);
                    break;
                }

                ThrowValidationError(JsonHelper.SerializeToJsonElement(point), propName, component, ErrorCode.InvalidJsonValueAtIndex, prev);
                break;
            }

            return pointsNow;
        }
    }

    /// <summary>
    /// Accepts numbers greater than 0 except exactly 1. For example, 0.5 and 2 pass, while 0, 1, -3
    /// and NaN are reported and yield null.
    /// </summary>
    internal class ExclusiveLowerDoubleValidator :
        ValidatorBase<double?>, ISchemaDescribable
    {
        public ExclusiveLowerDoubleValidator(bool throwExceptions) : base(throwExceptions) { }

        override public double? validate(double? v, string propName, object component)
        {
            if (v == null)
                return null;

            if (!NumberUtil.isNaN(v))
            {
                if (v.Value > 0.0 && v.Value != 1.0)
                {
                    return v;
                }
            }

            ThrowValidationError(v, propName, component, ErrorCode.ValueOutOfRange);

            return null;
        }

        public JsonSchemaDescription _getJsonSchemaDescription() =>
            new NumberSchema(0.0, null, true, false);
    }

    /// <summary>
    /// Returns only the entries that are neither null nor blank after trimming, and reports nothing
    /// whatever the input holds.
    /// </summary>
    internal class NonBlankStringListFilter : ValidatorBase<List<string>?>
    {
        public NonBlankStringListFilter(bool throwExceptions = true) : base(throwExceptions) { }

        override public List<string>? validate(List<string>? v, string propName, object component)
        {
            if (v == null)
                return null;

            return ArrayExtensions.filter(v, (it) => it != null && StringUtil.Trim(it) != "");
        }
    }
    /// <summary>
    /// Copies the non-null palette entries into a new list, dropping any non-None entry whose data
    /// equals that of an earlier kept Value entry. If no entry has type None, the built-in light
    /// palette's colors are appended after the kept entries as None entries.
    /// </summary>
    internal class ColorPaletteValidator : ValidatorBase<List<PaletteColor>?>
    {
        public ColorPaletteValidator(bool throwExceptions = true) : base(throwExceptions) { }

        override public List<PaletteColor>? validate(List<PaletteColor>? v, string propName, object component)
        {
            if (v == null)
                return null;

            var pointsNow = new List<PaletteColor>();
            var isAny = false;
            foreach (var point in v)
            {
                if (point == null)
                    continue;
                if (point.type == PaletteItemType.None)
                    isAny = true;
                if (hasDuplicates(point, pointsNow)) continue;
                ArrayExtensions.Append(pointsNow, point);
            }
            if (!isAny)
                ArrayExtensions.Append(pointsNow, ArrayExtensions.toArray(defaultPalette()));

            return pointsNow;
        }

        /// <summary>
        /// Builds one None-typed entry per color of the built-in light palette. A color for which
        /// the parser returns null still yields an entry, just without a color set.
        /// </summary>
        List<PaletteColor> defaultPalette()
        {
            var defaultPalette = ChartPalettes.getPaletteColors(GrapeCity.DataVisualization.Options.BuiltIn.LightPaletteName);
            var defaultPaletteModel = new List<PaletteColor>();
	        foreach(var color in defaultPalette)
	        {
                var paletteModel = new PaletteOptions(null, null);
                paletteModel.type = PaletteItemType.None;
                var colorModel = ColorOptionParser._toColorOptionFromString(color, null);
                if (colorModel != null)
                    paletteModel.color = colorModel;
		        ArrayExtensions.Append(defaultPaletteModel, paletteModel);
	        }
	        return defaultPaletteModel;
        }

        /// <summary>
        /// None entries never count as duplicates. Any other entry is a duplicate when an earlier
        /// kept entry of type Value has equal data under the data value comparer; kept entries of
        /// other types are not compared.
        /// </summary>
        bool hasDuplicates(PaletteColor item, List<PaletteColor> paletteModels)
        {
            if (item.type == PaletteItemType.None)
                return false;
            foreach (var point in paletteModels)
            {
                if (point != null && point.type == PaletteItemType.Value)
                    if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(point.data, item.data))
                        return true;
            }
            return false;
        }
    }
}
