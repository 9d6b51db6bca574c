/*
 * Fills writable public properties of an existing object from a JSON object, reads typed values
 * out of JSON elements, and defines schema description records and chart exception types.
 * PopulateObject walks the JSON members in order and matches each one by name to a property. A
 * property that carries a ConverterAttribute goes through a converter invoked by reflection. Any
 * other property goes through ConvertJsonValue. JsonElementReader adds checked accessors that
 * throw ChartException2 on a kind mismatch. The schema classes only hold fixed type strings and
 * constructor arguments, with lowercase property names that follow the JSON Schema keywords.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static partial class JsonPopulator
	{
		/// <summary>
		/// Returns the same instance it was given, changed in place. A null target, a missing
		/// element or a non-object element leaves it untouched. When no config is passed, a fresh
		/// ParseOptions built with a null flag is used for this call only.
		/// </summary>
		public static T PopulateObject<T>(T a, System.Text.Json.JsonElement? d, IJsonConversionConfig c = null)
		{
			if (a == null)
			{
				return a;
			};
			if ((!d.HasValue) || (d.Value.ValueKind != System.Text.Json.JsonValueKind.Object))
			{
				return a;
			};
			if (c == null)
			{
				c = new ParseOptions(default(bool?));
			};
			// Members are applied in document order. If a name repeats, the later value overwrites
			// the earlier one.
			foreach (var f in d.Value.EnumerateObject())
			{
				try
				{
					// Lookup uses the exact JSON member name against public properties, so the
					// match is case-sensitive. Unmatched and read-only names are skipped without
					// error.
					var a3 = a.GetType().GetProperty(f.Name);
					if ((a3 == null) || (!a3.CanWrite))
					{
						continue;
					};
					// The ignored flag on the shared config is cleared before each property so
					// that a value set while handling one member does not carry over to the next.
					c._isIgnored = false;
					if (CustomAttributeExtensions.GetCustomAttributes(a3, typeof(ConverterAttribute)).Count() > 0)
					{
						// A null converter means the member is not assigned at all, and the
						// property keeps its current value.
						var e = JsonPopulator.CreateConverter(a3, f.Value, c);
						if (e == null)
						{
							if (c._isIgnored)
							{
								c._isIgnored = false;
							};
						}
						else
						{
							c._isIgnored = false;
							// The converter's "dnk" method is found by name and called with the
							// raw element and the config. Its result is then coerced to the
							// property's declared type before the assignment.
							var c3 = e.GetType().GetMethod("dnk");
							var d3 = c3.Invoke(e, new object[] { f.Value, c });
							d3 = ValueConverter3.ConvertValue(d3, a3.PropertyType);
							a3.SetValue(a, d3);
						};
					}
					else
					{
						var c3 = JsonPopulator.ConvertJsonValue(f.Value, a3.PropertyType);
						a3.SetValue(a, c3);
					};
				}
				catch (TargetInvocationException e)
				{
					throw JsonPopulator.UnwrapInvocationException(e);
				};
			};
			return a;
		}
		/// <summary>
		/// Peels nested invocation wrappers recursively until the innermost cause is reached. For
		/// example, a wrapper around a wrapper around a FormatException yields the FormatException.
		/// </summary>
		private static Exception UnwrapInvocationException(TargetInvocationException b)
		{
			if (b.InnerException is TargetInvocationException a)
			{
				return JsonPopulator.UnwrapInvocationException(a);
			};
			return b.InnerException;
		}
		/// <summary>
		/// Maps one JSON value to a CLR value for the target type by checking the value kind and
		/// the target type in a fixed order. A combination with no rule, such as a string for an
		/// int property, ends in the throw at the bottom.
		/// </summary>
		private static object ConvertJsonValue(System.Text.Json.JsonElement b, Type d)
		{
			// Only a non-nullable double target accepts these three spellings. For example,
			// "Infinity" becomes PositiveInfinity, while any other string for a double falls
			// through and throws.
			if (b.ValueKind == System.Text.Json.JsonValueKind.String)
			{
				if (d == typeof(double))
				{
					var a = b.GetString();
					if ((a == "NaN"))
					{
						return double.NaN;
					};
					if ((a == "Infinity"))
					{
						return double.PositiveInfinity;
					};
					if ((a == "-Infinity"))
					{
						return double.NegativeInfinity;
					};
				};
			};
			if ((b.ValueKind == System.Text.Json.JsonValueKind.Number))
			{
				// An object target receives every JSON number as a boxed double, so 3 arrives as
				// 3.0 rather than an int.
				if (((d == typeof(double)) || (d == typeof(double?))) || (d == typeof(object)))
				{
					return b.GetDouble();
				};
				// Enum targets read numbers as Int32, which means a fractional or out-of-range
				// number throws from GetInt32.
				if (((d == typeof(int)) || (d == typeof(int?))) || (ValueConverter3.IsEnumType(d)))
				{
					return b.GetInt32();
				};
				if ((d == typeof(long)) || (d == typeof(long?)))
				{
					return b.GetInt64();
				};
				if ((d == typeof(float)) || (d == typeof(float?)))
				{
					return b.GetSingle();
				};
				if ((d == typeof(decimal)) || (d == typeof(decimal?)))
				{
					return b.GetDecimal();
				};
			};
			if (b.ValueKind == System.Text.Json.JsonValueKind.String)
			{
				// String enum values are parsed by member name against the underlying enum type
				// that ValueConverter3 resolves for the target.
				if (ValueConverter3.IsEnumType(d))
				{
					return Enum.Parse(ValueConverter3.GetEnumType(d), b.GetString());
				};
				if ((d == typeof(string)) || (d == typeof(object)))
				{
					return b.GetString();
				};
			};
			if ((b.ValueKind == System.Text.Json.JsonValueKind.True) || (b.ValueKind == System.Text.Json.JsonValueKind.False))
			{
				if ((d == typeof(bool)) || (d == typeof(object)))
				{
					return b.GetBoolean();
				};
			};
			// JSON null yields null for any target type. Assigning null to a non-nullable
			// value-type property then fails inside SetValue.
			if ((b.ValueKind == System.Text.Json.JsonValueKind.Null))
			{
				return null;
			};
			// For an object target, arrays, objects and other unmatched kinds are returned as the
			// JsonElement itself, unconverted.
			if ((d == typeof(object)))
			{
				return b;
			};
			throw new ChartErrorException(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidJsonValue);
		}
	}
	/// <summary>
	/// Extension helpers on JsonElement. The Get* readers validate the kind first and throw
	/// ChartException2 with InvalidJsonValue instead of the library's own exceptions.
	/// </summary>
	internal static class JsonElementReader
	{
		public static bool IsBoolean(this System.Text.Json.JsonElement a)
		{
			return ((a.ValueKind == System.Text.Json.JsonValueKind.True) || (a.ValueKind == System.Text.Json.JsonValueKind.False));
		}
		public static bool IsNumber(this System.Text.Json.JsonElement a)
		{
			return (a.ValueKind == System.Text.Json.JsonValueKind.Number);
		}
		public static bool IsString(this System.Text.Json.JsonElement a)
		{
			return (a.ValueKind == System.Text.Json.JsonValueKind.String);
		}
		public static bool IsUnknownKind(this System.Text.Json.JsonElement a)
		{
			return false;
		}
		public static bool IsObject(this System.Text.Json.JsonElement a)
		{
			return (a.ValueKind == System.Text.Json.JsonValueKind.Object);
		}
		public static bool IsJsonObject(this object a)
		{
			if (a is System.Text.Json.JsonElement json)
			{
				return (json.ValueKind == System.Text.Json.JsonValueKind.Object);
			};
			return false;
		}
		public static bool IsArray(this System.Text.Json.JsonElement a)
		{
			return (a.ValueKind == System.Text.Json.JsonValueKind.Array);
		}
		/// <summary>
		/// A missing element (null nullable) and an explicit JSON null are treated the same and
		/// both return true.
		/// </summary>
		public static bool IsNullElement(this System.Text.Json.JsonElement? a)
		{
			if (a != null)
			{
				return (a.Value.ValueKind == System.Text.Json.JsonValueKind.Null);
			};
			return true;
		}
		public static bool HasProperties(this System.Text.Json.JsonElement a)
		{
			if (a.IsObject())
			{
				foreach (var c in a.EnumerateObject())
				{
					return false;
				};
				return true;
			};
			return false;
		}
		public static double GetNumber(this System.Text.Json.JsonElement a)
		{
			if (!a.IsNumber())
			{
				throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidJsonValue);
			};
			return a.GetDouble();
		}
		/// <summary>
		/// The value is read as a double and cast, so the fraction is truncated toward zero. For
		/// example, 2.9 gives 2 and -2.9 gives -2.
		/// </summary>
		public static int GetInteger(this System.Text.Json.JsonElement a)
		{
			if (!a.IsNumber())
			{
				throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidJsonValue);
			};
			return (int)a.GetDouble();
		}
		public static string GetStringValue(this System.Text.Json.JsonElement a)
		{
			if (!a.IsString())
			{
				throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidJsonValue);
			};
			return a.GetString();
		}
		public static bool GetBoolean(this System.Text.Json.JsonElement a)
		{
			if (!a.IsBoolean())
			{
				throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidJsonValue);
			};
			return a.GetBoolean();
		}
		public static ScriptDate ReadNull(this System.Text.Json.JsonElement a)
		{
			return null;
		}
		public static List<System.Text.Json.JsonElement> GetArray(this System.Text.Json.JsonElement a)
		{
			if (!a.IsArray())
			{
				throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidJsonValue);
			};
			// The list is presized to the array length and filled in element order, giving a
			// detached list that the caller can index or modify.
			var d = new List<System.Text.Json.JsonElement>(a.GetArrayLength());
			foreach (var c in a.EnumerateArray())
			{
				d.Add(c);
			};
			return d;
		}
		/// <summary>
		/// Unlike the library method, a missing name or a non-object element raises ChartException2
		/// rather than KeyNotFoundException or InvalidOperationException.
		/// </summary>
		public static System.Text.Json.JsonElement GetProperty(this System.Text.Json.JsonElement a, string b)
		{
			if (!a.HasProperty(b))
			{
				throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidJsonValue);
			};
			// C# prefers instance methods over extensions, so this calls JsonElement.GetProperty
			// and does not recurse.
			return a.GetProperty(b);
		}
		/// <summary>
		/// A null input gives null. A present element with a missing property still throws through
		/// the checked GetProperty.
		/// </summary>
		public static System.Text.Json.JsonElement? GetPropertyOrNull(this System.Text.Json.JsonElement? a, string b)
		{
			if (a != null)
			{
				return JsonElementReader.GetProperty(a.Value, b);
			};
			return null;
		}
		/// <summary>
		/// The object check comes first because TryGetProperty throws on non-object elements. This
		/// check turns that case into false.
		/// </summary>
		public static bool HasProperty(this System.Text.Json.JsonElement a, string b)
		{
			if (!a.IsObject())
			{
				return false;
			};
			var c = default(System.Text.Json.JsonElement);
			return a.TryGetProperty(b, out c);
		}
		public static bool HasPropertyOrNull(this System.Text.Json.JsonElement? a, string b)
		{
			if (a != null)
			{
				return a.Value.HasProperty(b);
			};
			return false;
		}
		/// <summary>
		/// Throws when the element is not an object or the callback is null. Otherwise the callback
		/// receives each value with its name, in document order.
		/// </summary>
		public static void ForEachProperty(this System.Text.Json.JsonElement a, NamedAction<System.Text.Json.JsonElement> b)
		{
			if ((!a.IsObject()) || (b == null))
			{
				throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidJsonValue);
			};
			foreach (var d in a.EnumerateObject())
			{
				b(d.Value, d.Name);
			};
		}
	}
	/// <summary>
	/// Holds the list of sub-schemas that all must apply. The list is stored by reference and
	/// cannot be replaced after construction.
	/// </summary>
	internal class AllOfSchema : IAllOfSchema, JsonSchemaDescription
	{
		private System.Collections.Generic.List<JsonSchemaDescription> allOfSchemas;
		public AllOfSchema(System.Collections.Generic.List<JsonSchemaDescription> a)
		{
			this.allOf = a;
		}
		public System.Collections.Generic.List<JsonSchemaDescription> allOf
		{
			get
			{
				return this.allOfSchemas;
			}
			private set
			{
				this.allOfSchemas = value;
			}
		}
	}
	internal class AnyOfSchema : IAnyOfSchema, JsonSchemaDescription
	{
		private System.Collections.Generic.List<JsonSchemaDescription> anyOfSchemas;
		public AnyOfSchema(System.Collections.Generic.List<JsonSchemaDescription> a)
		{
			this.anyOf = a;
		}
		public System.Collections.Generic.List<JsonSchemaDescription> anyOf
		{
			get
			{
				return this.anyOfSchemas;
			}
			private set
			{
				this.anyOfSchemas = value;
			}
		}
	}
	/// <summary>
	/// The type string is fixed to "array". The item-count bounds are optional, and null means no
	/// bound.
	/// </summary>
	internal class ArraySchema : IArraySchema, JsonSchemaDescription
	{
		private string itemType;
		private System.Collections.Generic.List<JsonSchemaDescription> itemSchemas;
		private double? minItemCount;
		private double? maxItemCount;
		public ArraySchema(System.Collections.Generic.List<JsonSchemaDescription> a, double? b = null, double? c = null)
		{
			this.ItemType = "array";
			this.items = a;
			this.minItems = b;
			this.maxItems = c;
		}
		public string ItemType
		{
			get
			{
				return this.itemType;
			}
			private set
			{
				this.itemType = value;
			}
		}
		public System.Collections.Generic.List<JsonSchemaDescription> items
		{
			get
			{
				return this.itemSchemas;
			}
			private set
			{
				this.itemSchemas = value;
			}
		}
		public double? minItems
		{
			get
			{
				return this.minItemCount;
			}
			private set
			{
				this.minItemCount = value;
			}
		}
		public double? maxItems
		{
			get
			{
				return this.maxItemCount;
			}
			private set
			{
				this.maxItemCount = value;
			}
		}
	}
	internal class BooleanSchema : IBooleanSchema, JsonSchemaDescription
	{
		/// <summary>
		/// A shared instance is available because every BooleanSchema carries only the same fixed
		/// type string.
		/// </summary>
		public static readonly BooleanSchema _jsonSchemaBooleanDescription = new BooleanSchema();
		private string schemaType;
		public BooleanSchema()
		{
			this.SchemaType = "boolean";
		}
		public string SchemaType
		{
			get
			{
				return this.schemaType;
			}
			private set
			{
				this.schemaType = value;
			}
		}
	}
	internal class IntegerSchema : INumberSchema, JsonSchemaDescription
	{
		private string schemaType;
		private double? minimumValue;
		private double? maximumValue;
		private bool isExclusiveMinimum;
		private bool isExclusiveMaximum;
		/// <summary>
		/// Integer bounds are widened to double so they share the shape of NumberSchema. For
		/// example, a = 5 gives minimum 5.0, and a null argument leaves that bound unset. The
		/// schema type is written as "number".
		/// </summary>
		public IntegerSchema(int? a = null, int? b = null, bool c = false, bool d = false)
		{
			this.SchemaType = "number";
			if (a != null)
			{
				this.minimum = ((double)a);
			}
			else
			{
				this.minimum = null;
			};
			if (b != null)
			{
				this.maximum = ((double)b);
			}
			else
			{
				this.maximum = null;
			};
			// The exclusive flags are booleans that change how the stored minimum and maximum
			// apply; they are not separate bound values.
			this.exclusiveMinimum = c;
			this.exclusiveMaximum = d;
		}
		public string SchemaType
		{
			get
			{
				return this.schemaType;
			}
			private set
			{
				this.schemaType = value;
			}
		}
		public double? minimum
		{
			get
			{
				return this.minimumValue;
			}
			private set
			{
				this.minimumValue = value;
			}
		}
		public double? maximum
		{
			get
			{
				return this.maximumValue;
			}
			private set
			{
				this.maximumValue = value;
			}
		}
		public bool exclusiveMinimum
		{
			get
			{
				return this.isExclusiveMinimum;
			}
			private set
			{
				this.isExclusiveMinimum = value;
			}
		}
		public bool exclusiveMaximum
		{
			get
			{
				return this.isExclusiveMaximum;
			}
			private set
			{
				this.isExclusiveMaximum = value;
			}
		}
	}
	internal class NullSchema : INullSchema, JsonSchemaDescription
	{
		/// <summary>
		/// A shared instance is available for the same reason as BooleanSchema: the only state is
		/// the fixed "null" type string.
		/// </summary>
		public static readonly NullSchema _jsonSchemaNullDescription = new NullSchema();
		private string schemaType;
		public NullSchema()
		{
			this.SchemaType = "null";
		}
		public string SchemaType
		{
			get
			{
				return this.schemaType;
			}
			private set
			{
				this.schemaType = value;
			}
		}
	}
	internal class NumberSchema : INumberSchema, JsonSchemaDescription
	{
		private string schemaType;
		private double? minimumValue;
		private double? maximumValue;
		private bool isExclusiveMinimum;
		private bool isExclusiveMaximum;
		public NumberSchema(double? a = null, double? b = null, bool c = false, bool d = false)
		{
			this.SchemaType = "number";
			this.minimum = a;
			this.maximum = b;
			this.exclusiveMinimum = c;
			this.exclusiveMaximum = d;
		}
		public string SchemaType
		{
			get
			{
				return this.schemaType;
			}
			private set
			{
				this.schemaType = value;
			}
		}
		public double? minimum
		{
			get
			{
				return this.minimumValue;
			}
			private set
			{
				this.minimumValue = value;
			}
		}
		public double? maximum
		{
			get
			{
				return this.maximumValue;
			}
			private set
			{
				this.maximumValue = value;
			}
		}
		public bool exclusiveMinimum
		{
			get
			{
				return this.isExclusiveMinimum;
			}
			private set
			{
				this.isExclusiveMinimum = value;
			}
		}
		public bool exclusiveMaximum
		{
			get
			{
				return this.isExclusiveMaximum;
			}
			private set
			{
				this.isExclusiveMaximum = value;
			}
		}
	}
	/// <summary>
	/// Restricts a number to one of the listed values. The list is kept by reference.
	/// </summary>
	internal class NumberEnumSchema : INumericEnumSchema, JsonSchemaDescription
	{
		private string schemaType;
		private System.Collections.Generic.List<double> values;
		public NumberEnumSchema(System.Collections.Generic.List<double> a)
		{
			this.SchemaType = "number";
			this.enumValues = a;
		}
		public string SchemaType
		{
			get
			{
				return this.schemaType;
			}
			private set
			{
				this.schemaType = value;
			}
		}
		public System.Collections.Generic.List<double> enumValues
		{
			get
			{
				return this.values;
			}
			private set
			{
				this.values = value;
			}
		}
	}
	/// <summary>
	/// Describes an object schema through its list of required property names only.
	/// </summary>
	internal class RequiredSchema : IObjectSchema, JsonSchemaDescription
	{
		private string schemaType;
		private System.Collections.Generic.List<string> requiredProperties;
		public RequiredSchema(System.Collections.Generic.List<string> a)
		{
			this.SchemaType = "object";
			this.required = a;
		}
		public string SchemaType
		{
			get
			{
				return this.schemaType;
			}
			private set
			{
				this.schemaType = value;
			}
		}
		public System.Collections.Generic.List<string> required
		{
			get
			{
				return this.requiredProperties;
			}
			private set
			{
				this.requiredProperties = value;
			}
		}
	}
	/// <summary>
	/// Holds a single reference string pointing to another schema definition.
	/// </summary>
	internal class ReferenceSchema : IReferenceSchema, JsonSchemaDescription
	{
		private string referenceValue;
		public ReferenceSchema(string a)
		{
			this.reference = a;
		}
		public string reference
		{
			get
			{
				return this.referenceValue;
			}
			private set
			{
				this.referenceValue = value;
			}
		}
	}
	internal class StringEnumSchema : IStringEnumSchema, JsonSchemaDescription
	{
		private string schemaType;
		private System.Collections.Generic.List<string> values;
		public StringEnumSchema(System.Collections.Generic.List<string> a)
		{
			this.SchemaType = "string";
			this.enumValues = a;
		}
		public string SchemaType
		{
			get
			{
				return this.schemaType;
			}
			private set
			{
				this.schemaType = value;
			}
		}
		public System.Collections.Generic.List<string> enumValues
		{
			get
			{
				return this.values;
			}
			private set
			{
				this.values = value;
			}
		}
	}
	/// <summary>
	/// A null pattern means the string is unconstrained beyond its type.
	/// </summary>
	internal class StringSchema : IStringSchema, JsonSchemaDescription
	{
		private string schemaType;
		private string patternValue;
		public StringSchema(string a = null)
		{
			this.SchemaType = "string";
			this.pattern = a;
		}
		public string SchemaType
		{
			get
			{
				return this.schemaType;
			}
			private set
			{
				this.schemaType = value;
			}
		}
		public string pattern
		{
			get
			{
				return this.patternValue;
			}
			private set
			{
				this.patternValue = value;
			}
		}
	}
	internal class ChartErrorException : ChartException
	{
		/// <summary>
		/// Every error from this type starts with the message for ErrorCode.ChartError, followed by
		/// the message for the specific code.
		/// </summary>
		public ChartErrorException(GrapeCity.DataVisualization.Chart.ErrorCode a, params object[] b) : base(ErrorMessages._errorMessage(GrapeCity.DataVisualization.Chart.ErrorCode.ChartError), a, b)
		{
		}
	}
	internal class ChartException : ChartBaseException
	{
		private int errorCode;
		/// <summary>
		/// The message is the prefix plus the message looked up for the code, formatted with the
		/// extra arguments. The numeric value of the code is kept for callers that compare it as an
		/// int.
		/// </summary>
		public ChartException(string a, GrapeCity.DataVisualization.Chart.ErrorCode b, params object[] c) : base(ValueHelper._format(a + ErrorMessages._errorMessage(b), c))
		{
			this._errorCode = (int)(b);
		}
		public int _errorCode
		{
			get
			{
				return this.errorCode;
			}
			private set
			{
				this.errorCode = value;
			}
		}
	}
}
