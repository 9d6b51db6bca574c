#pragma warning disable CS8618
#pragma warning disable CS8625
#pragma warning disable CS8604
#pragma warning disable CS8602
#pragma warning disable CS8600
#pragma warning disable CS8629
#pragma warning disable CS0108

using System;
using System.Linq;
using System.Collections.Generic;
using System.Linq.Expressions;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;


/// <summary>
/// Reads a list of IFilterCondition through ChoiceConverter and removes null entries from the
/// result.
/// </summary>
internal class NonNullItemListConverter : ListConverterBase<IFilterCondition>
{
	public NonNullItemListConverter(bool backedByProperties, bool deepConvert = true) : base(backedByProperties, deepConvert) { }
	protected override IJsonConverter<IFilterCondition> CreatePrimaryConverter() { return new ChoiceConverter(defaultStrictMode); }
	/// <summary>
	/// Null is listed as an allowed element, so null entries are accepted in the input even though
	/// _fromJson removes them afterwards.
	/// </summary>
	protected override JsonSchemaDescription CreateSchemaDescription()
	{
		var schema = new List<JsonSchemaDescription>();
		schema.Add(NullSchema._jsonSchemaNullDescription);
		schema.Add(new ChoiceConverter(defaultStrictMode)._getJsonSchemaDescription());
		return new ArraySchema(schema, null, null);
	}

	/// <summary>
	/// The base result is filtered and the order is kept; for example, [a, null, b] becomes [a, b],
	/// and an array holding only nulls becomes an empty list.
	/// </summary>
	public override List<IFilterCondition> _fromJson(JsonElement element, IJsonConversionConfig? serializerOptions) { var res = base._fromJson(element, serializerOptions); return res.Where(it => it != null).ToList(); }
}

internal class NestedListConverter : CollectionConverterBase<List<ILegendRange>>
{
	public NestedListConverter(bool backedByProperties) : base(backedByProperties) { }

	/// <summary>
	/// Whether the element is accepted is decided entirely by oml.
	/// </summary>
	public override bool _canConvert(JsonElement element, IJsonConversionConfig? serializerOptions) { return oml(element, serializerOptions); }

	/// <summary>
	/// Each object element becomes its own ChartTitleOptions, built with the strict mode from
	/// serializerOptions and then filled from that element by JsonHelper.ApplyOptions.
	/// </summary>
	public override List<ILegendRange> _fromJson(JsonElement element, IJsonConversionConfig? serializerOptions)
	{
		// The variable is reassigned on every pass, so each list entry is a separate instance.
		ChartTitleOptions state = default;
		var res = new List<ILegendRange>();
		foreach (var x in JsonElementReader.GetArray(element)) { if (JsonElementReader.IsObject(x)) { if (JsonElementReader.HasProperties(x)) {
break;
} JsonElement? source = default; state = new ChartTitleOptions(source, serializerOptions._strictMode); JsonHelper.ApplyOptions(state, new JsonElement?(x), serializerOptions); res.Add(state); } else {
// A single element that is not an object discards everything gathered so far, and the method
// returns null instead of a partial list.
return null;
} } return res; }

	override protected IArraySchema BuildJsonSchema() { var schema = new List<JsonSchemaDescription>(); schema.Add(new ReferenceSchema("Array schema is required in state collection.")); return new ArraySchema(schema, null, null); }
}

internal class ParsedListConverter : CollectionConverterBase<List<LegendItem6>>
{
	public ParsedListConverter(bool backedByProperties) : base(backedByProperties) { }

	/// <summary>
	/// The base check must pass first. Outside strict mode, anything the base accepts is accepted;
	/// in strict mode, every element is checked as well.
	/// </summary>
	public override bool _canConvert(JsonElement element, IJsonConversionConfig? serializerOptions)
	{
		if (base._canConvert(element, serializerOptions))
		{
			if (!IsStrictMode(serializerOptions))
			{
				return true;
			}
			var items = JsonElementReader.GetArray(element);
			// Matches text with exactly one '%' or ';' anywhere in it; "5;10" and "10%" match,
			// while "5;10;15" and "5" do not.
			string pattern = "^[^%;]*[%;][^%;]*$";
			foreach (var el in items)
			{
				// Nulls and objects pass. A string is checked first by its split count and then by
				// the pattern. Any other kind of element fails. The first failure reports one
				// error code and stops the scan.
				if (JsonElementReader.IsNullElement(new JsonElement?(el))) { } else if (JsonElementReader.IsString(el)) { var e = JsonElementReader.GetStringValue(el); if (StringUtil.split(e, "").Count != 2) { ReportConversionError((object)el, serializerOptions, GrapeCity.DataVisualization.Chart.ErrorCode.InvalidLegendRangeSeparator); return false; } if (!new JsRegExp(pattern, "").Test(e)) { ReportConversionError((object)el, serializerOptions, GrapeCity.DataVisualization.Chart.ErrorCode.InvalidLegendRangeFormat); return false; } } else if (!JsonElementReader.IsObject(el)) { ReportConversionError((object)el, serializerOptions, GrapeCity.DataVisualization.Chart.ErrorCode.UnsupportedLegendRangeValue); return false; } } return true;
		}
		return false;
	}

	/// <summary>
	/// Strings are parsed by LegendListConverter._fromString and kept only when the parse gives a
	/// non-null item. Elements of any other kind, including null, are left out without an error.
	/// </summary>
	public override List<LegendItem6> _fromJson(JsonElement element, IJsonConversionConfig? serializerOptions)
	{
		LegendItem6 state = default;
		var res = new List<LegendItem6>();
		foreach (var x in JsonElementReader.GetArray(element))
		{
			if (JsonElementReader.IsString(x))
			{
				var y = LegendListConverter._fromString(JsonElementReader.GetStringValue(x), serializerOptions);
				if (y != null)
				{
res.Add(y);
}
			} else {
			if (JsonElementReader.IsObject(x))
			{
				// Only objects without properties are turned into a PlotLegendOptions, filled from
				// the element through JsonHelper.ApplyOptions.
				if (!JsonElementReader.HasProperties(x))
				{
JsonElement? source = default;
state = new PlotLegendOptions(source, serializerOptions._strictMode);
JsonHelper.ApplyOptions(state, new JsonElement?(x), serializerOptions);
res.Add(state);
				}
} } } return res; }

	/// <summary>
	/// Each element may be a string or a referenced object, matching the two branches that
	/// _fromJson handles.
	/// </summary>
	override protected IArraySchema BuildJsonSchema() 
	{ var schema = new List<JsonSchemaDescription>(); schema.Add(new StringSchema("A string schema is required for data labels in state.")); schema.Add(new ReferenceSchema("")); return new ArraySchema(schema, null, null); }
}

internal class StringListConverter3 : JsonConverterBase2<List<string>>
{
	readonly StringListConverter _arrayConverter;

	/// <summary>
	/// The inner converter is created once per instance with the same backedByProperties value, and
	/// both overrides below reuse it.
	/// </summary>
	public StringListConverter3(bool backedByProperties) : base(backedByProperties) { _arrayConverter = new StringListConverter(backedByProperties, true); }

	public override bool _canConvert(JsonElement element, IJsonConversionConfig? serializerOptions) { return _arrayConverter._canConvert(element, serializerOptions); }
	public override List<string> _fromJson(JsonElement element, IJsonConversionConfig? serializerOptions) { return _arrayConverter._fromJson(element, serializerOptions); }
}

/// <summary>
/// Reads PaletteColor items with a primary and a secondary item converter. The schema also allows
/// null entries and a nested palette list.
/// </summary>
internal class TypedItemConverter : ListConverterBase<PaletteColor>
{
	public TypedItemConverter(bool backedByProperties, bool deepConvert = true) : base(backedByProperties, deepConvert) { }
	protected override IJsonConverter<PaletteColor> CreatePrimaryConverter() { return new PaletteItemConverter(defaultStrictMode); }
	protected override IJsonConverter<PaletteColor> CreateSecondaryConverter() { return new PaletteItemConverter2(defaultStrictMode); }

	override protected JsonSchemaDescription CreateSchemaDescription() 
	{ 
		var schema = new List<JsonSchemaDescription>();
		schema.Add(NullSchema._jsonSchemaNullDescription);
		schema.Add(new PaletteItemListConverter(defaultStrictMode, null, false)._getJsonSchemaDescription());
		schema.Add(new PaletteItemConverter(defaultStrictMode)._getJsonSchemaDescription());
		return new ArraySchema(schema, null, null); }
}

internal class ChartItemConverter : ListConverterBase<ValueOption>
{
	/// <summary>
	/// These settings are passed unchanged to both pixel/percentage converters. By default min is
	/// 0, max is null, NaN is not allowed and the default value is normalized.
	/// </summary>
	private readonly bool _preventPositionIsOffset;
	private readonly double? _min;
	private readonly double? _max;
	private readonly bool _normalizedDefaultValue;
	private readonly bool _enableNaN;

	public ChartItemConverter(bool backedByProperties, bool deepConvert = true, bool preventPositionIsOffset = true, double? min = 0, double? max = null, bool normalizedDefaultValue = true, bool enableNaN = false) : base(backedByProperties, deepConvert)
	{
		_preventPositionIsOffset = preventPositionIsOffset;
		_min = min;
		_max = max;
		_normalizedDefaultValue = normalizedDefaultValue;
		_enableNaN = enableNaN;
	}

	protected override IJsonConverter<ValueOption> CreatePrimaryConverter() { return new ConverterBase2(defaultStrictMode, true); }
	/// <summary>
	/// Supplies the PixelPercentageConverter with the same range, normalization and NaN settings as
	/// the secondary converter.
	/// </summary>
	protected override IJsonConverter<ValueOption> __n8b9794607bbcacfe485db95b() { return new PixelPercentageConverter(defaultStrictMode, _min, _max, _normalizedDefaultValue, _enableNaN); }
	protected override IJsonConverter<ValueOption> CreateSecondaryConverter() { return new PixelPercentageValueConverter(defaultStrictMode, _preventPositionIsOffset, _min, _max, _normalizedDefaultValue, _enableNaN); }

	/// <summary>
	/// The schema is built from new converters with the same settings as the ones used for parsing,
	/// so the described element forms match what is read.
	/// </summary>
	override protected JsonSchemaDescription CreateSchemaDescription() 
	{
		var schema = new List<JsonSchemaDescription>();
		schema.Add(NullSchema._jsonSchemaNullDescription);
		schema.Add(new PixelPercentageValueConverter(defaultStrictMode, _preventPositionIsOffset, _min, _max, _normalizedDefaultValue, _enableNaN)._getJsonSchemaDescription());
		schema.Add(new PixelPercentageConverter(defaultStrictMode, _min, _max, _normalizedDefaultValue, _enableNaN)._getJsonSchemaDescription());
		schema.Add(new ConverterBase2(defaultStrictMode, true)._getJsonSchemaDescription());
		return new ArraySchema(schema, null, null);
	}
}

/// <summary>
/// Same layout as ChartItemConverter, but ConverterBase2 gets false, and the other element forms
/// come from ValueOptionTypeConverter and StarOrPixelValueConverter.
/// </summary>
internal class ChartItemListConverter : ListConverterBase<ValueOption>
{
	public ChartItemListConverter(bool backedByProperties, bool deepConvert = true) : base(backedByProperties, deepConvert) { }
	protected override IJsonConverter<ValueOption> CreatePrimaryConverter() { return new ConverterBase2(defaultStrictMode, false); }
	protected override IJsonConverter<ValueOption> __n8b9794607bbcacfe485db95b() { return new ValueOptionTypeConverter(defaultStrictMode); }
	protected override IJsonConverter<ValueOption> CreateSecondaryConverter() { return new StarOrPixelValueConverter(defaultStrictMode, true); }

	override protected JsonSchemaDescription CreateSchemaDescription() 
	{
		var schema = new List<JsonSchemaDescription>();
		schema.Add(NullSchema._jsonSchemaNullDescription);
		schema.Add(new StarOrPixelValueConverter(defaultStrictMode, true)._getJsonSchemaDescription());
		schema.Add(new ValueOptionTypeConverter(defaultStrictMode)._getJsonSchemaDescription());
		schema.Add(new ConverterBase2(defaultStrictMode, false)._getJsonSchemaDescription());
		return new ArraySchema(schema, null, null);
	}
}

internal class LimitedChartItemConverter : ListConverterBase<ValueOption>
{
	/// <summary>
	/// deepConvert is always true here; callers cannot turn it off.
	/// </summary>
	public LimitedChartItemConverter(bool backedByProperties) : base(backedByProperties, true) { }
	protected override IJsonConverter<ValueOption> CreatePrimaryConverter() { return new ConverterBase2(defaultStrictMode, true); }

	public override List<ValueOption> _fromJson(JsonElement element, IJsonConversionConfig? serializerOptions)
	{
		var res = base._fromJson(element, serializerOptions);
		// Only the first two items are kept: splice starts at index 2 with no count, so a
		// five-item result is cut to two. Shorter results are returned unchanged.
		if (res.Count > 2) { ArrayExtensions.splice(res, 2, default(int?), Array.Empty<ValueOption>()); }
		return res;
	}

	override protected JsonSchemaDescription CreateSchemaDescription() 
	{
		var schema = new List<JsonSchemaDescription>();
		schema.Add(new ConverterBase2(defaultStrictMode, true)._getJsonSchemaDescription());
		schema.Add(NullSchema._jsonSchemaNullDescription);
		// The third ArraySchema argument is 2, matching the two-item cut made in _fromJson.
		return new ArraySchema(schema, null, 2d);
	}
}
}
