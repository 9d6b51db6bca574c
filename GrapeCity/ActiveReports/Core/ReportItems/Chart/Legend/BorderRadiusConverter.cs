/*
 * Converters that turn JSON elements into chart legend option objects, each overriding the base
 * converter's check and build steps. The border and corner radius converters accept only strings
 * and parse them into value lists whose entries at positions 0 to 3 fill top-left, top-right,
 * bottom-left and bottom-right in that order. The value option converter handles the Numbers type
 * itself and defers every other type to its base. The concat converter maps an enum string to a
 * ConcatOptions object, and every object these converters build is given the config's strict mode
 * flag.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

#nullable disable
///<summary> 
/// type ValueOptionTypeLegacyNumberValueOptionType = 'Numbers';
///</summary>
internal class ValueOptionConverter2 : ConverterBase2
{
	public ValueOptionConverter2(bool noAotCompiledJsonConverter, bool noContextJsonConverter = true) : base(noAotCompiledJsonConverter, noContextJsonConverter) { }

	/// <summary>
	/// A missing type property, or any type other than Numbers, falls through to the base
	/// validation. For Numbers, validity rests only on headerFooterWidthOptionType mapping to a
	/// HeaderFooterWidthOptionType value, and a failure is reported against that property before
	/// returning false.
	/// </summary>
	protected override bool ValidateJsonElement(JsonElement value, IJsonConversionConfig options)
	{
		// The type property is resolved to its enum in two steps, first string to integer and then
		// integer to ValueOptionType; a null from either step keeps the Numbers branch from
		// running.
		int? _enumValue = JsonElementReader.HasProperty(value, "type")
			? EnumHelper._toEnumValueOrNull(JsonElementReader.GetProperty(value, "type"), typeof(ValueOptionType))
			: null;
		ValueOptionType? enumValue = _enumValue.HasValue
			? EnumHelper._enumValueToEnum<ValueOptionType>(_enumValue.Value, typeof(ValueOptionType))
			: default(ValueOptionType?);
		if (enumValue == ValueOptionType.Numbers)
		{
			var widthProperty = JsonElementReader.GetProperty(value, "headerFooterWidthOptionType");
			var headerFooterWidthOptionType = EnumHelper._toEnumValueOrNull(widthProperty, typeof(HeaderFooterWidthOptionType));
			if (!headerFooterWidthOptionType.HasValue)
			{
				ReportConversionError(widthProperty, options, ErrorCode._EnumGen_NotValid_1268);
				return false;
			}
			return true;
		}

		return base.ValidateJsonElement(value, options);
	}

	/// <summary>
	/// Uses the same type resolution as the validation to select the Numbers branch. There, a
	/// missing or unmatched headerFooterWidthOptionType gives null rather than falling back to the
	/// base conversion.
	/// </summary>
	public override ValueOption _fromJson(JsonElement value, IJsonConversionConfig options)
	{
		int? _enumValue = JsonElementReader.HasProperty(value, "type")
			? EnumHelper._toEnumValueOrNull(JsonElementReader.GetProperty(value, "type"), typeof(ValueOptionType))
			: null;
		ValueOptionType? enumValue = _enumValue.HasValue
			? EnumHelper._enumValueToEnum<ValueOptionType>(_enumValue.Value, typeof(ValueOptionType))
			: default(ValueOptionType?);
		if (enumValue == ValueOptionType.Numbers)
		{
			var headerFooterWidthOptionType = EnumHelper._toEnumValueOrNull(JsonElementReader.GetProperty(value, "headerFooterWidthOptionType"), typeof(HeaderFooterWidthOptionType));
			if (headerFooterWidthOptionType.HasValue)
			{
				// The option is filled from the whole element first and Type and value are set
				// afterwards, so those two replace anything _setOption may have taken from the
				// JSON.
				ValueOption2 option = new ValueOption2(default(JsonElement?), options._strictMode);
				option._setOption(value);
				option.Type = ValueOptionType.Numbers;
				option.value = EmbeddedArrays.GetDouble(0);
				return option;
			}
			return null;
		}

		return base._fromJson(value, options);
	}
}

/// <summary>
/// Passes the strings "x" and "y" and an error code to the base; its own _fromJson returns null for
/// every input.
/// </summary>
internal class NullableDoubleConverter : AllowedValuesConverter<double?>
{
	public NullableDoubleConverter(bool noAotCompiledJsonConverter) : base(noAotCompiledJsonConverter, new List<string>
			{
				"x",
				"y",
			}, ErrorCode._DefinitionType_NoStart_1853)
	{
	}

	public override double? _fromJson(JsonElement value, IJsonConversionConfig options)
	{
		return default(double?);
	}
}

internal class BorderRadiusConverter : PatternConverter<IBorderRadius>
{
	public BorderRadiusConverter(bool noAotCompiledJsonConverter) : base(noAotCompiledJsonConverter, ResourceStrings.LookupString("", 60662), false)
	{
	}

	/// <summary>
	/// Non-strings are rejected. When strict mode is false or null, any string passes; when it is
	/// true, an empty string passes and any other string goes to the base check.
	/// </summary>
	public override bool _canConvert(JsonElement value, IJsonConversionConfig options)
	{
		if (JsonElementReader.IsString(value))
		{
			bool? strictMode = options._strictMode;
			if (strictMode == true)
			{
				if (JsonElementReader.GetStringValue(value).Length == 0)
					return true;
				return base._canConvert(value, options);
			}
			return true;
		}
		return false;
	}

	/// <summary>
	/// An empty string gives null; otherwise the string is split on commas and the number of parts
	/// picks the case. One part sets both axes, and two parts set horizontalRadius from the first
	/// part and verticalRadius from the second. Any other count gives null.
	/// </summary>
	public override IBorderRadius _fromJson(JsonElement value, IJsonConversionConfig options)
	{
		var flatPadding = JsonElementReader.GetStringValue(value);
		if (flatPadding.Length == 0)
			return null;
		var splited = StringUtil.split(flatPadding, ",", EmbeddedArrays.GetDouble(24));
		if (splited.Count == 1)
		{
			var str = ArrayExtensions.Get(splited, 0);
			BorderRadius defaultCompositeAnchor = new BorderRadius(default(JsonElement?), options._strictMode);
			// Both axes parse the same text, so a single part yields matching horizontal and
			// vertical radii, and an empty part leaves both axes unset.
			List<ValueOption> horizontalRadius = HashHelper._isNullOrEmptyString(str) ? null : ListParser._parseString(str);
			List<ValueOption> verticalRadius = HashHelper._isNullOrEmptyString(str) ? null : ListParser._parseString(str);

			// horizontalRadius
			if (horizontalRadius != null)
			{
				CornerPositions horizontal = new CornerPositions(default(JsonElement?), options._strictMode);
				// Only non-null entries are copied, so a corner absent from the list keeps
				// whatever value the new CornerPositions holds.
				if (ArrayExtensions.Get(horizontalRadius, 0) != null)
				{
					horizontal.topLeft = ArrayExtensions.Get(horizontalRadius, 0);
				}
				if (ArrayExtensions.Get(horizontalRadius, 1) != null)
				{
					horizontal.topRight = ArrayExtensions.Get(horizontalRadius, 1);
				}
				if (ArrayExtensions.Get(horizontalRadius, 2) != null)
				{
					horizontal.bottomLeft = ArrayExtensions.Get(horizontalRadius, 2);
				}
				if (ArrayExtensions.Get(horizontalRadius, 3) != null)
				{
					horizontal.bottomRight = ArrayExtensions.Get(horizontalRadius, 3);
				}
				defaultCompositeAnchor.horizontalRadius = horizontal;
			}

			// verticalRadius
			if (verticalRadius != null)
			{
				CornerPositions vertical = new CornerPositions(default(JsonElement?), options._strictMode);
				if (ArrayExtensions.Get(verticalRadius, 0) != null)
				{
					vertical.topLeft = ArrayExtensions.Get(verticalRadius, 0);
				}
				if (ArrayExtensions.Get(verticalRadius, 1) != null)
				{
					vertical.topRight = ArrayExtensions.Get(verticalRadius, 1);
				}
				if (ArrayExtensions.Get(verticalRadius, 2) != null)
				{
					vertical.bottomLeft = ArrayExtensions.Get(verticalRadius, 2);
				}
				if (ArrayExtensions.Get(verticalRadius, 3) != null)
				{
					vertical.bottomRight = ArrayExtensions.Get(verticalRadius, 3);
				}
				defaultCompositeAnchor.verticalRadius = vertical;
			}
			return defaultCompositeAnchor;
		}
		if (splited.Count == 2)
		{
			var horizontalstr = ArrayExtensions.Get(splited, 0);
			var verticalstr = ArrayExtensions.Get(splited, 1);
			BorderRadius defaultCompositeAnchor = new BorderRadius(default(JsonElement?), options._strictMode);
			// Each part is checked on its own, so an empty part leaves only that axis unset; for
			// example, a string whose first part is empty yields a BorderRadius with only
			// verticalRadius set.
			List<ValueOption> horizontalRadius = HashHelper._isNullOrEmptyString(horizontalstr) ? null : ListParser._parseString(horizontalstr);
			List<ValueOption> verticalRadius = HashHelper._isNullOrEmptyString(verticalstr) ? null : ListParser._parseString(verticalstr);

			// horizontalRadius
			if (horizontalRadius != null)
			{
				CornerPositions horizontal = new CornerPositions(default(JsonElement?), options._strictMode);
				if (ArrayExtensions.Get(horizontalRadius, 0) != null)
				{
					horizontal.topLeft = ArrayExtensions.Get(horizontalRadius, 0);
				}
				if (ArrayExtensions.Get(horizontalRadius, 1) != null)
				{
					horizontal.topRight = ArrayExtensions.Get(horizontalRadius, 1);
				}
				if (ArrayExtensions.Get(horizontalRadius, 2) != null)
				{
					horizontal.bottomLeft = ArrayExtensions.Get(horizontalRadius, 2);
				}
				if (ArrayExtensions.Get(horizontalRadius, 3) != null)
				{
					horizontal.bottomRight = ArrayExtensions.Get(horizontalRadius, 3);
				}
				defaultCompositeAnchor.horizontalRadius = horizontal;
			}

			// verticalRadius
			if (verticalRadius != null)
			{
				CornerPositions vertical = new CornerPositions(default(JsonElement?), options._strictMode);
				if (ArrayExtensions.Get(verticalRadius, 0) != null)
				{
					vertical.topLeft = ArrayExtensions.Get(verticalRadius, 0);
				}
				if (ArrayExtensions.Get(verticalRadius, 1) != null)
				{
					vertical.topRight = ArrayExtensions.Get(verticalRadius, 1);
				}
				if (ArrayExtensions.Get(verticalRadius, 2) != null)
				{
					vertical.bottomLeft = ArrayExtensions.Get(verticalRadius, 2);
				}
				if (ArrayExtensions.Get(verticalRadius, 3) != null)
				{
					vertical.bottomRight = ArrayExtensions.Get(verticalRadius, 3);
				}
				defaultCompositeAnchor.verticalRadius = vertical;
			}
			return defaultCompositeAnchor;
		}

		// Reached when the split gives zero parts or more than two.
		return null;
	}
}

internal class CornerRadiusConverter : PatternConverter<ICornerRadii>
{
	public CornerRadiusConverter(bool noAotCompiledJsonConverter) : base(noAotCompiledJsonConverter, ResourceStrings.LookupString("", 61827), false)
	{
	}

	/// <summary>
	/// Same acceptance rule as the border radius converter: strings only, with the base check
	/// applied only to non-empty strings under strict mode.
	/// </summary>
	public override bool _canConvert(JsonElement value, IJsonConversionConfig options)
	{
		if (JsonElementReader.IsString(value))
		{
			bool? strictMode = options._strictMode;
			if (strictMode == true)
			{
				if (JsonElementReader.GetStringValue(value).Length == 0)
					return true;
				return base._canConvert(value, options);
			}
			return true;
		}
		return false;
	}

	/// <summary>
	/// Unlike the border radius, the whole string is parsed as one list with no comma split, and
	/// the result is a single CornerPositions; null or empty input gives null.
	/// </summary>
	public override ICornerRadii _fromJson(JsonElement value, IJsonConversionConfig options)
	{
		var flatHeight = JsonElementReader.GetStringValue(value);
		if (HashHelper._isNullOrEmptyString(flatHeight))
		{
			return null;
		}
		var heightRadius = ListParser._parseString(flatHeight);
		var defaultCompositesHeight = new CornerPositions(default(JsonElement?), options._strictMode);
		// Positions 0 to 3 map to top-left, top-right, bottom-left and bottom-right, and a null
		// entry leaves that corner as constructed.
		if (ArrayExtensions.Get(heightRadius, 0) != null)
		{
			defaultCompositesHeight.topLeft = ArrayExtensions.Get(heightRadius, 0);
		}
		if (ArrayExtensions.Get(heightRadius, 1) != null)
		{
			defaultCompositesHeight.topRight = ArrayExtensions.Get(heightRadius, 1);
		}
		if (ArrayExtensions.Get(heightRadius, 2) != null)
		{
			defaultCompositesHeight.bottomLeft = ArrayExtensions.Get(heightRadius, 2);
		}
		if (ArrayExtensions.Get(heightRadius, 3) != null)
		{
			defaultCompositesHeight.bottomRight = ArrayExtensions.Get(heightRadius, 3);
		}
		return defaultCompositesHeight;
	}
}

internal class ConcatTypeConverter2 : AllowedValuesConverter<IConcat>
{
	/// <summary>
	/// The values passed to the base are the string forms of the ConcatType members, together with
	/// the same error code the value option validation reports.
	/// </summary>
	public ConcatTypeConverter2(bool noAotCompiledJsonConverter) : base(noAotCompiledJsonConverter, EnumHelper._getEnumStringValues(typeof(ConcatType)), ErrorCode._EnumGen_NotValid_1268)
	{
	}

	/// <summary>
	/// A value that maps to a ConcatType integer gives a ConcatOptions, with ConcatKind set only
	/// when that integer also maps back to an enum member. A value with no mapping throws
	/// ChartException2 carrying the element.
	/// </summary>
	public override IConcat _fromJson(JsonElement value, IJsonConversionConfig options)
	{
		int? _enumValue = EnumHelper._toEnumValueOrNull(value, typeof(ConcatType));
		if (_enumValue.HasValue)
		{
			ConcatType? enumValue = EnumHelper._enumValueToEnum<ConcatType>(_enumValue.Value, typeof(ConcatType));
			ConcatOptions concat = new ConcatOptions(default(JsonElement?), options._strictMode);
			if (enumValue.HasValue)
			{
				concat.ConcatKind = enumValue.Value;
			}
			return concat;
		}
		throw new ChartException2(ErrorCode._EnumGen_NotMatched, new object[] { value });
	}
}

}
