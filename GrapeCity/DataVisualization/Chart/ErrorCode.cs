/*
 * Chart error codes grouped into numeric ranges. General codes run from 0 to 12, then blocks open
 * at 2000 for core, 3000 for options, 4000 for plugins and 5000 for asserts, each opened by a
 * Begin member.
 */
namespace GrapeCity.DataVisualization.Chart {
internal enum ErrorCode {
		None,
		AssertPrompt,
		OptionPrompt,
		PluginPrompt,
		RuntimePrompt,
		InvalidArgument,
		LegalNumberValueRequired,
		IntegerValueRequired,
		LowerThanOrEqualToNumberValueRequired,
		GreaterThanOrEqualToNumberValueRequired,
		Unknown,
		LowerThanNumberValueRequired,
		GreaterThanNumberValueRequired,
		/// <summary>
		/// Members after this count up from 2001, so NumberRequired is 2002 and Invalid_Base64Image
		/// is 2019.
		/// </summary>
		CoreBegin  = 2000,
		CoreUnexpectedValue,
		NumberRequired,
		BooleanRequired,
		StringRequired,
		DateRequired,
		UnexpectedValueType,
		ParsingXMLError,
		FormatInvalid,
		TooManyPercent,
		TooManyPermill,
		MethodNotImplemented,
		InvalidRectangle,
		InvalidRefParameter,
		MissingTemplatePart,
		CreateControlFailed,
		FunctionExpected,
		CoordinateSystemTypeNotFound,
		Invalid_URL,
		Invalid_Base64Image,
		OptionBegin  = 3000,
		UnexpectedValue,
		UnexpectedNullValue,
		UnexpectedNaNValue,
		DuplicatedRowColumn,
		PositiveOrZeroExpected,
		MaxLessThanMin,
		UnexpectedNegativeValue,
		UnitIntervalExpected,
		PositiveIntegerExpected,
		PositiveNumberExpected,
		UnexpectedLogBaseValue,
		WrongLegendMerge,
		WrongGraphJson,
		TextStyleRequired,
		OverlayStyleRequired,
		StyleRequired,
		PathAnnotationRequired,
		WrongGradientPosition,
		/// <summary>
		/// Pinned to 3020 while WrongGradientPosition before it is 3018, so no member has 3019 and
		/// the next member becomes 3021.
		/// </summary>
		NonNullablePropertyValueRequired  = 3020,
		UnexpectedDuplicatedOrExistingFieldName,
		PluginBegin  = 4000,
		PluginNullType,
		PluginInvalidType,
		PluginNull,
		PluginTypeExist,
		PluginNullName,
		AssertBegin  = 5000,
		HslColorRequired,
		WrongDimensionMerge,
		NoMatchedPlace,
		UnexpectedEmptyArray,
		NotEqual,
		OperationIsNotPermitted,
		/// <summary>
		/// Set apart at 6001, outside the assert block, where OperationIsNotPermitted just before
		/// it is 5006.
		/// </summary>
		CyclicDataExisted  = 6001
	}
}
