/*
 * Chart option classes: a title, icon color, size, aggregate, lightness range, linear gradient,
 * trendline, range annotation, forecast and bounds, each keeping its values in private fields
 * behind properties tagged with converter and validator attributes. Each constructor passes no
 * JSON to its base, resets its own fields, and only then, if an element is given, hands itself to
 * JsonHelper.ApplyStrictOptions, so values read from JSON are not wiped by the resets. Apart from
 * the type and ColorType setters, which discard writes, setters store a value only when it differs
 * from the current one. The size, lightness and range setters first pass the value through a
 * validator and store its result. GradientOptions alone provides clone, which copies the base
 * options, the angle and each color stop into a new instance.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	
	/// <summary>
	/// Holds a chart title string and a nullable offset; both start null and change only through
	/// their setters or through the JSON applied in the constructor.
	/// </summary>
	internal class ChartTitleOptions : OptionBase, ILegendRange, IChartOption
	{
		private string _title;

		private global::System.Nullable<double> _offset;

		/// <summary>
		/// 图标题，字符串类型
		/// </summary>
		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(StringConverter), new object[]
		{
			true
		})]
		public string title
		{
			get
			{
                return _title;
			}
			set
			{
				// The flag a is 0 when a title is already stored; only then is the equality test
				// run, so a null current title is always replaced by the incoming value.
				int a;
				if (_title != null)
				{
					a = 0;
				}
				else
				{
					a = 1;
				}
				if (a == 0)
				{
					int a2;
					// String inequality here compares content, not references: a title of "A" that
					// is set again to an equal "A" returns early and leaves the field untouched.
					if (_title != value)
					{
						a2 = 0;
					}
					else
					{
						a2 = 1;
					}
					if (a2 != 0)
					{
						return;
					}
				}
				_title = value;
			}
		}

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			true
		})]
		public global::System.Nullable<double> Offset
		{
			get
			{
                return _offset;
			}
			set
			{
				int num;
				// With no current offset the value is stored at once; the comparison below runs
				// only when _offset already holds a number.
				if (_offset.HasValue)
				{
					num = 0;
				}
				else
				{
					num = 1;
				}
				if (num == 0)
				{
					global::System.Nullable<double> a = _offset;
					global::System.Nullable<double> b = value;
					// Lifted equality needs both the defaulted values and HasValue to match.
					// Example: current 0 and new null both default to 0, but HasValue differs
					// (true vs false), so null is stored and 0 and null stay distinct.
					if (a.GetValueOrDefault() == b.GetValueOrDefault() & a.HasValue == b.HasValue)
					{
						return;
					}
				}
				_offset = value;
			}
		}

		/// <summary>
		/// The base receives no element, so loading JSON happens only here, after the fields below
		/// are reset; applying it earlier would let these resets overwrite the loaded title and
		/// offset.
		/// </summary>
		public ChartTitleOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			_title = null;
			_offset = default(global::System.Nullable<double>);
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				// Applies the element's properties to this instance under the given strictMode,
				// presumably through the setters and their converter attributes.
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}
	}

	/// <summary>
	/// Wraps a single icon color held as an IColorOption; the setter uses a reference check only,
	/// so an equal but separate color object still replaces the stored one.
	/// </summary>
	internal class IconColorOptions : StrictCloneableOption, LegendStyleOption, StyleOption, IChartOption
	{
		private IColorOption _iconColor;

		/// <summary>
		/// 图标颜色
		/// </summary>
		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(CssColorConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(ColorOptionConverter), new object[]
		{
			true
		})]
		public IColorOption iconColor
		{
			get
			{
                return _iconColor;
			}
			set
			{
				int num;
				if (_iconColor != null)
				{
					num = 0;
				}
				else
				{
					num = 1;
				}
				// The condition holds when no color is stored yet (num is 1) or the incoming
				// reference differs, so assigning null over a stored color clears it.
				if (num != 0 || _iconColor != value)
				{
					_iconColor = value;
				}
			}
		}

		public IconColorOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			_iconColor = null;
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}
	}

	/// <summary>
	/// Nullable width and height, each passed through a NullableDoubleValidator before it is
	/// stored; null means unset.
	/// </summary>
	internal class SizeOptions : OptionBase, ISizeOption, IChartOption
	{
		private global::System.Nullable<double> _width;

		private global::System.Nullable<double> _height;

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			true
		}), ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
		{
			true,
			0
		})]
		public global::System.Nullable<double> width
		{
			get
			{
                return _width;
			}
			set
			{
				// The validator's flags and numbers are read from EmbeddedArrays each time the
				// setter runs, with the third constructor argument left null. Whatever validate
				// does with out-of-range input happens before _width is touched.
				int flag = EmbeddedArrays.GetInt(1);
				double? num = new double?(EmbeddedArrays.GetDouble(0));
				int flag2 = EmbeddedArrays.GetInt(0);
				int flag3 = EmbeddedArrays.GetInt(0);
				int flag4 = EmbeddedArrays.GetInt(0);
				int flag5 = EmbeddedArrays.GetInt(0);
				// The validated result replaces value, so the comparison and store below work on
				// what the validator returned, not on the raw input. The looked-up resource string
				// and this are passed along to validate.
				value = new NullableDoubleValidator(flag != 0, num, default(double?), flag2 != 0, flag3 != 0, flag4 != 0, flag5 != 0).validate(value, ResourceStrings.LookupString("", 63634), this);
				global::System.Nullable<double> a = _width;
				global::System.Nullable<double> a2 = value;
				// The same lifted comparison as elsewhere: 5 replacing null is stored, while 5
				// replacing 5 is skipped.
				if (!(a.GetValueOrDefault() == a2.GetValueOrDefault() & a.HasValue == a2.HasValue))
				{
					_width = value;
				}
			}
		}

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			true
		}), ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
		{
			true,
			0
		})]
		public global::System.Nullable<double> height
		{
			get
			{
                return _height;
			}
			set
			{
				int flag = EmbeddedArrays.GetInt(1);
				double? num = new double?(EmbeddedArrays.GetDouble(0));
				int flag2 = EmbeddedArrays.GetInt(0);
				int flag3 = EmbeddedArrays.GetInt(0);
				int flag4 = EmbeddedArrays.GetInt(0);
				int flag5 = EmbeddedArrays.GetInt(0);
				// Mirrors the width setter, with a different resource string passed to validate.
				value = new NullableDoubleValidator(flag != 0, num, default(double?), flag2 != 0, flag3 != 0, flag4 != 0, flag5 != 0).validate(value, ResourceStrings.LookupString("", 59896), this);
				global::System.Nullable<double> a = _height;
				global::System.Nullable<double> a2 = value;
				if (!(a.GetValueOrDefault() == a2.GetValueOrDefault() & a.HasValue == a2.HasValue))
				{
					_height = value;
				}
			}
		}

		public SizeOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			_width = default(global::System.Nullable<double>);
			_height = default(global::System.Nullable<double>);
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}
	}

	/// <summary>
	/// Adds a nullable Aggregate choice to the field label options it extends; the attributes list
	/// two enum converters for the Aggregate type.
	/// </summary>
	internal class AggregateOptions : FieldLabelOptions, LightnessEncoding, IFieldRef, IChartOption
	{
		private global::System.Nullable<Aggregate> _aggregate;

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(EnumConverter2), new object[]
		{
			true,
			typeof(Aggregate)
		}), ConverterAttribute(typeof(EnumConverter), new object[]
		{
			true,
			typeof(Aggregate)
		})]
		public global::System.Nullable<Aggregate> aggregate
		{
			get
			{
                return _aggregate;
			}
			set
			{
				global::System.Nullable<Aggregate> a = _aggregate;
				global::System.Nullable<Aggregate> a2 = value;
				int num;
				// num is 0 only when old and new differ, either in value or in whether one of them
				// is null; only then is the field written.
				if (!(a.GetValueOrDefault() == a2.GetValueOrDefault() & a.HasValue == a2.HasValue))
				{
					num = 0;
				}
				else
				{
					num = 1;
				}
				if (num == 0)
				{
					_aggregate = value;
				}
			}
		}

		public AggregateOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			_aggregate = default(global::System.Nullable<Aggregate>);
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}
	}

	/// <summary>
	/// Nullable minimum and maximum lightness, each validated on set. Unlike the size options,
	/// their attributes pass false flags and four validator arguments.
	/// </summary>
	internal class LightnessOptions : OptionBase, LightnessOption, IChartOption
	{
		private global::System.Nullable<double> _minLightness;

		private global::System.Nullable<double> _maxLightness;

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			false
		}), ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			false
		}), ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
		{
			false,
			0,
			1,
			true
		})]
		public global::System.Nullable<double> minLightness
		{
			get
			{
                return _minLightness;
			}
			set
			{
				int flag = EmbeddedArrays.GetInt(0);
				double? num = new double?(EmbeddedArrays.GetDouble(0));
				// Unlike SizeOptions, the third validator argument gets a value here: an int from
				// EmbeddedArrays widened to double.
				double? num2 = new double?((double)EmbeddedArrays.GetInt(1));
				int flag2 = EmbeddedArrays.GetInt(1);
				int flag3 = EmbeddedArrays.GetInt(0);
				int flag4 = EmbeddedArrays.GetInt(0);
				int flag5 = EmbeddedArrays.GetInt(0);
				// The validated value, not the raw input, is what gets compared and stored.
				// Nothing in this class compares minLightness with maxLightness.
				value = new NullableDoubleValidator(flag != 0, num, num2, flag2 != 0, flag3 != 0, flag4 != 0, flag5 != 0).validate(value, ResourceStrings.LookupString("", 61482), this);
				global::System.Nullable<double> a = _minLightness;
				global::System.Nullable<double> a2 = value;
				if (!(a.GetValueOrDefault() == a2.GetValueOrDefault() & a.HasValue == a2.HasValue))
				{
					_minLightness = value;
				}
			}
		}

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			false
		}), ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			false
		}), ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
		{
			false,
			0,
			1,
			true
		})]
		public global::System.Nullable<double> maxLightness
		{
			get
			{
                return _maxLightness;
			}
			set
			{
				int flag = EmbeddedArrays.GetInt(0);
				double? num = new double?(EmbeddedArrays.GetDouble(0));
				double? num2 = new double?((double)EmbeddedArrays.GetInt(1));
				int flag2 = EmbeddedArrays.GetInt(1);
				int flag3 = EmbeddedArrays.GetInt(0);
				int flag4 = EmbeddedArrays.GetInt(0);
				int flag5 = EmbeddedArrays.GetInt(0);
				// Same validation as minLightness, differing only in the resource string passed to
				// validate.
				value = new NullableDoubleValidator(flag != 0, num, num2, flag2 != 0, flag3 != 0, flag4 != 0, flag5 != 0).validate(value, ResourceStrings.LookupString("", 61808), this);
				global::System.Nullable<double> a = _maxLightness;
				global::System.Nullable<double> a2 = value;
				if (!(a.GetValueOrDefault() == a2.GetValueOrDefault() & a.HasValue == a2.HasValue))
				{
					_maxLightness = value;
				}
			}
		}

		public LightnessOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			_minLightness = default(global::System.Nullable<double>);
			_maxLightness = default(global::System.Nullable<double>);
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}
	}

	/// <summary>
	/// A linear gradient color: a list of color stops plus a nullable rotation angle, with a clone
	/// that copies the stop list deeply.
	/// </summary>
	internal class GradientOptions : OptionBase, LinearGradientOption, IColorOption, IChartOption, ICloneable<LinearGradientOption>
	{
		private List<IGradientStop2> _colorStops;

		private global::System.Nullable<double> _angle;

		/// <summary>
		/// The type of color options model.
		/// </summary>
		public ColorOptionType ColorType
		{
			get
			{
				// ColorType is not stored; each read casts an int from EmbeddedArrays to
				// ColorOptionType.
				return (ColorOptionType)EmbeddedArrays.GetInt(0);
			}
			// Writes to ColorType are discarded, so the getter's value cannot be changed through
			// the property.
			set
			{
			}
		}

		[ConverterAttribute(typeof(GradientStopListConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(GradientStopConverter), new object[]
		{
			true
		})]
		public List<IGradientStop2> colorStops
		{
			get
			{
                return _colorStops;
			}
			set
			{
				// Only the list reference is compared and stored, never copied, so later changes
				// the caller makes to the same list show up in this option.
				if (_colorStops != value)
				{
					_colorStops = value;
				}
			}
		}

		/// <summary>
		/// Angle of the gradient that rotate direction.
		/// </summary>
		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(GradientAngleConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(GradientAngleConverter2), new object[]
		{
			true
		})]
		public global::System.Nullable<double> angle
		{
			get
			{
                return _angle;
			}
			set
			{
				// A lifted nullable comparison: an angle of 0 replacing null is stored, while 90
				// replacing 90 is skipped.
				global::System.Nullable<double> a = _angle;
				global::System.Nullable<double> a2 = value;
				int num;
				if (!(a.GetValueOrDefault() == a2.GetValueOrDefault() & a.HasValue == a2.HasValue))
				{
					num = 0;
				}
				else
				{
					num = 1;
				}
				if (num == 0)
				{
					_angle = value;
				}
			}
		}

		public GradientOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			_colorStops = null;
			_angle = default(global::System.Nullable<double>);
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}

		/// <summary>
		/// Returns a new GradientOptions that shares no list with this one, so edits to either
		/// list's membership do not affect the other.
		/// </summary>
		public LinearGradientOption clone()
		{
			global::System.Nullable<JsonElement> element = default(global::System.Nullable<JsonElement>);
			// The clone is built without an element but with this instance's _strictMode, so it
			// starts empty and uses the same strictness.
			GradientOptions gradientOptions = new GradientOptions(element, _strictMode);
			// Copies the option data held by the base class before the fields of this class are
			// set directly.
			gradientOptions._setOption(option());
			// The angle is a nullable value type, so direct assignment gives the clone its own
			// value and skips the setter.
			gradientOptions._angle = _angle;
			// With no stop list the clone keeps the null that its constructor set; otherwise a
			// fresh list is built.
			if (_colorStops != null)
			{
				List<IGradientStop2> list = new List<IGradientStop2>();
				foreach (IGradientStop2 current in _colorStops)
				{
					// Each stop is cloned through ColorStopCloner.Instance and handed to
					// ArrayExtensions.Append with the new list; null entries stay null and are not
					// passed to the cloner.
					ArrayExtensions.Append(list, new IGradientStop2[1]
					{
						current != null ? ColorStopCloner.Instance._cloneOf(current) : null
					});
				}
				gradientOptions._colorStops = list;
			}
			return gradientOptions;
		}
	}

	/// <summary>
	/// A trendline option with a fixed type string, a forecast sub-option and a nullable intercept.
	/// </summary>
	internal class TrendlineOptions : Trendline, ILineSeriesSource, IChartData, IStyled, IChartOption
	{
		private global::System.Nullable<double> _intercept;

		private ForecastOption _forecast;

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(StringConverter), new object[]
		{
			true
		})]
		public override string type
		{
			get
			{
                return typeValue;
			}
			// Writes to type are discarded, so it keeps the value set in the constructor even when
			// JSON supplies a type.
			set
			{
			}
		}

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			false
		}), ConverterAttribute(typeof(ElementConverter), new object[]
		{
			false,
			"_TrendlineForecastOption"
		})]
		public ForecastOption forecast
		{
			get
			{
				return _forecast;
			}
			set
			{
				// The forecast is compared and stored by reference; the attributes name
				// "_TrendlineForecastOption" for the element converter.
				if (_forecast != value)
				{
					_forecast = value;
				}
			}
		}

		/// <summary>
		/// 截距
		/// </summary>
		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			true
		})]
		public global::System.Nullable<double> intercept
		{
			get
			{
                return _intercept;
			}
			set
			{
				global::System.Nullable<double> a = _intercept;
				global::System.Nullable<double> a2 = value;
				int num;
				// num is 0 when the intercept actually changes, counting a switch between null and
				// a number as a change.
				if (!(a.GetValueOrDefault() == a2.GetValueOrDefault() & a.HasValue == a2.HasValue))
				{
					num = 0;
				}
				else
				{
					num = 1;
				}
				if (num == 0)
				{
					_intercept = value;
				}
			}
		}

		public TrendlineOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			// typeValue is set before JSON is applied and cannot be changed afterwards through the
			// type property.
			typeValue = ResourceStrings.LookupString("", 57943);
			_forecast = null;
			_intercept = default(global::System.Nullable<double>);
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}
	}

	/// <summary>
	/// A range annotation with a fixed type string and start and end positions kept as strings,
	/// each checked by a StringValidator on set.
	/// </summary>
	internal class RangeOptions : AnnotationOptions, IRangeAnnotation, IAnnotation2, IStyled, IChartOption
	{
		private string _start;

		private string _end;

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(StringConverter), new object[]
		{
			true
		})]
		public override string type
		{
			get
			{
                return typeValue;
			}
			// The type setter ignores its input, so the constructor's lookup decides this
			// annotation's type.
			set
			{
			}
		}

		/// <summary>
		/// 起始位置
		/// </summary>
		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(StringConverter), new object[]
		{
			true
		}), ValidatorAttribute(typeof(StringValidator), new object[]
		{
			false
		})]
		public string start
		{
			get
			{
                return _start;
			}
			set
			{
				// The validator is built with a flag read from EmbeddedArrays, and its result
				// replaces value before the ordinal string comparison below.
				value = new StringValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 62265), this);
				int a;
				if (_start != value)
				{
					a = 0;
				}
				else
				{
					a = 1;
				}
				if (a == 0)
				{
					_start = value;
				}
			}
		}

		/// <summary>
		/// 终止位置
		/// </summary>
		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(StringConverter), new object[]
		{
			true
		}), ValidatorAttribute(typeof(StringValidator), new object[]
		{
			false
		})]
		public string End
		{
			get
			{
                return _end;
			}
			set
			{
				// Same validation as start, with a different resource string passed to validate.
				value = new StringValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 58991), this);
				int a;
				if (_end != value)
				{
					a = 0;
				}
				else
				{
					a = 1;
				}
				if (a == 0)
				{
					_end = value;
				}
			}
		}

		public RangeOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			// The type string is fixed here, before any JSON is applied, and cannot be changed
			// afterwards through the type property.
			typeValue = ResourceStrings.LookupString("", 62228);
			_start = null;
			_end = null;
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}
	}

	/// <summary>
	/// Shares the Trendline base and the forecast property with TrendlineOptions, but has no
	/// intercept and implements IAreaSeriesSource instead of ILineSeriesSource.
	/// </summary>
	internal class ForecastOptions : Trendline, IAreaSeriesSource, IChartData, IStyled, IChartOption
	{
		private ForecastOption _forecast;

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			true
		}), ConverterAttribute(typeof(StringConverter), new object[]
		{
			true
		})]
		public override string type
		{
			get
			{
				return typeValue;
			}
			set
			{
			}
		}

		[ConverterAttribute(typeof(ObjectConverter), new object[]
		{
			false
		}), ConverterAttribute(typeof(ElementConverter), new object[]
		{
			false,
			"_TrendlineForecastOption"
		})]
		public ForecastOption forecast
		{
			get
			{
				return _forecast;
			}
			set
			{
				// Reference comparison only: assigning the same forecast object again does
				// nothing, while a different object, even an equal one, replaces it.
				if (_forecast != value)
				{
					_forecast = value;
				}
			}
		}

		public ForecastOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			// Looks up a different resource string from the trendline, so the two classes carry
			// distinct fixed type values.
			typeValue = ResourceStrings.LookupString("", 63166);
			_forecast = null;
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}
	}

	/// <summary>
	/// Four margin edges stored as plain doubles, so unlike the other options there is no null or
	/// unset state; their attributes carry only a DoubleConverter.
	/// </summary>
	internal class BoundsOptions : OptionBase, MarginOption, IChartOption
	{
		private double _left;

		private double _top;

		private double _right;

		private double _bottom;

		[ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			true
		})]
		public double Left
		{
			get
			{
                return _left;
			}
			set
			{
				// Double inequality treats NaN as unequal to itself, so assigning NaN while NaN is
				// stored still writes the field; any other repeated value is skipped.
				if (_left != value)
				{
					_left = value;
				}
			}
		}

		[ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			true
		})]
		public double Top
		{
			get
			{
                return _top;
			}
			set
			{
				if (_top != value)
				{
					_top = value;
				}
			}
		}

		[ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			true
		})]
		public double right
		{
			get
			{
                return _right;
			}
			set
			{
				if (_right != value)
				{
					_right = value;
				}
			}
		}

		[ConverterAttribute(typeof(DoubleConverter), new object[]
		{
			true
		})]
		public double bottom
		{
			get
			{
                return _bottom;
			}
			set
			{
				if (_bottom != value)
				{
					_bottom = value;
				}
			}
		}

		public BoundsOptions(global::System.Nullable<global::System.Text.Json.JsonElement> element = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> strictMode = default(global::System.Nullable<bool>))
			: base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), strictMode)
		{
			// All four edges start from the same EmbeddedArrays entry before any JSON is applied
			// to them.
			_left = EmbeddedArrays.GetDouble(0);
			_top = EmbeddedArrays.GetDouble(0);
			_right = EmbeddedArrays.GetDouble(0);
			_bottom = EmbeddedArrays.GetDouble(0);
			int num;
			if (element.HasValue)
			{
				num = 0;
			}
			else
			{
				num = 1;
			}
			if (num == 0)
			{
				JsonHelper.ApplyStrictOptions(this, element, strictMode);
			}
		}
	}
}
