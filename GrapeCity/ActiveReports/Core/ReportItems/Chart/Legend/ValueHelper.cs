/*
 * Reads and writes members of arbitrary objects by name, wraps ScriptValues type tests and
 * conversions, and formats message arguments. Reads go through GetMemberValue, which checks
 * dictionaries first, then public properties, then public fields, and resolves a trailing
 * "[index]" through the target's Item indexer. Writes take the same route in _setPropertyValue and
 * end in SetMemberValue. SetMemberValue assigns directly when the value's type fits, and otherwise
 * converts it through JSON, but only for members marked with ConverterAttribute. _format renders
 * each argument with FormatArgument before calling invariant-culture string.Format.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ValueHelper
	{
		/// <summary>
		/// Cached so _getPropertyValue can spot boxed decimals by exact runtime type.
		/// </summary>
		private static readonly Type DecimalType = typeof(decimal);

		public static readonly object Undefined = null;

		public static bool _isMacOS()
		{
			return Environment.OSVersion.Platform == PlatformID.Unix;
		}

		public static bool _isNullOrEmptyString(string text)
		{
			return string.IsNullOrEmpty(text);
		}

		public static bool _isNullOrWhiteSpace(string text)
		{
			return string.IsNullOrWhiteSpace(text);
		}

		/// <summary>
		/// Parses with the invariant culture and treats text without an offset as UTC, so a bare
		/// date string means midnight UTC; unparseable text gives null instead of throwing.
		/// </summary>
		public static double? _parseDateByPlatform(string text)
		{
			DateTime date;
			if (DateTime.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal, out date))
			{
				return new ScriptDate(date, (TimeZoneInfo)null).valueOf();
			}
			return null;
		}

		/// <summary>
		/// string.GetHashCode is randomized per process on .NET Core, so the result stays stable
		/// only within one run; null and empty both give an empty string.
		/// </summary>
		public static string _hashCodeOfString(string text)
		{
			if (text != null && text.Length != 0)
			{
				return text.GetHashCode().ToString();
			}
			return "";
		}

		/// <summary>
		/// A null list returns -1 without calling ArrayExtensions; the Matcher is wrapped in a
		/// Predicate for the search.
		/// </summary>
		public static int _findIndex<T>(List<T> list, Matcher<T> matcher)
		{
			if (list != null)
			{
				return ArrayExtensions.findIndex<T>(list, new Predicate<T>(item => matcher.Invoke(item)));
			}
			return -1;
		}

		/// <summary>
		/// A null list returns default(T), for example null for reference types and 0 for int.
		/// </summary>
		public static T _find<T>(List<T> list, Matcher<T> matcher)
		{
			if (list != null)
			{
				return ArrayExtensions.Find<T>(list, new Predicate<T>(item => matcher.Invoke(item)));
			}
			return default(T);
		}

		/// <summary>
		/// Reading Value on a null nullable throws InvalidOperationException, so callers must pass
		/// a value.
		/// </summary>
		public static bool _toNonNullBoolean(bool? value)
		{
			return value.Value;
		}

		/// <summary>
		/// Same precondition as _toNonNullBoolean: a null argument throws
		/// InvalidOperationException.
		/// </summary>
		public static double _toNonNullNumber(double? value)
		{
			return value.Value;
		}

		/// <summary>
		/// Dictionaries report their keys as strings. Other objects report the names of their
		/// public instance fields, then those of their properties, and includeInherited false
		/// limits both to the declaring type. A null non-dictionary target throws at GetType.
		/// </summary>
		public static List<string> _getPropertyNames(object target, bool includeInherited)
		{
			IDictionary dictionary = target as IDictionary;
			if (dictionary != null)
			{
				List<string> list = new List<string>();
				foreach (object key in dictionary.Keys)
				{
					list.Add(Convert.ToString(key));
				}
				return list;
			}
			List<string> list2 = new List<string>();
			BindingFlags flags = BindingFlags.Instance | BindingFlags.Public;
			FieldInfo[] fields = (includeInherited ? target.GetType().GetFields(flags) : target.GetType().GetFields(flags | BindingFlags.DeclaredOnly));
			for (int i = 0; i < fields.Length; i++)
			{
				FieldInfo field = fields[i];
				list2.Add(field.Name);
			}
			PropertyInfo[] properties = (includeInherited ? target.GetType().GetProperties(flags) : target.GetType().GetProperties(flags | BindingFlags.DeclaredOnly));
			for (int i = 0; i < properties.Length; i++)
			{
				PropertyInfo property = properties[i];
				list2.Add(property.Name);
			}
			return list2;
		}

		/// <summary>
		/// The checks run in order: dictionary key, JsonElement property, public property, then
		/// public field. A null target throws at GetType.
		/// </summary>
		public static bool _hasProperty(object target, string name, bool includeInherited)
		{
			if (target is IDictionary)
			{
				return ((IDictionary)target).Contains(name);
			}
			if (target is JsonElement)
			{
				return ((JsonElement)target).TryGetProperty(name, out var _);
			}
			Type type = target.GetType();
			BindingFlags flags = BindingFlags.Public | BindingFlags.Instance;
			if (includeInherited)
			{
				if (!(type.GetProperty(name, flags) != null))
				{
					return type.GetField(name, flags) != null;
				}
				return true;
			}
			if (!(type.GetProperty(name, flags | BindingFlags.DeclaredOnly) != null))
			{
				return type.GetField(name, flags | BindingFlags.DeclaredOnly) != null;
			}
			return true;
		}

		public static object _getPropertyValue(object target, string name)
		{
			object val = GetMemberValue(target, name);
			if (val == null && target is IList)
			{
				if (name == "...")
				{
					val = GetMemberValue(target, "..");
				}
			}
			// Decimals are widened to double so callers see one numeric type, for example 2.5m
			// comes back as 2.5.
			if (val != null && val.GetType() == DecimalType)
			{
				val = Convert.ToDouble(val);
			}
			return val;
		}

		public static void _setPropertyValue(object target, string name, object value)
		{
			// Dictionaries accept any name, adding or overwriting the key with no type check.
			if (target is IDictionary)
			{
				((IDictionary)target)[name] = value;
				return;
			}
			if (target != null && !string.IsNullOrEmpty(name))
			{
				string indexText = null;
				// For "values[3]", bracket is 6 and the length is 9, so Substring(7, 1) yields
				// index "3" and the name becomes "values".
				int bracket = name.LastIndexOf("[");
				if (bracket >= 0 && name[name.Length - 1] == ']')
				{
					indexText = name.Substring(bracket + 1, name.Length - bracket - 2);
					name = name.Substring(0, bracket);
				}
				Type type = target.GetType();
				PropertyInfo property = type.GetProperty(name);
				if (property != null)
				{
					// With an index, the property is only read, and the element inside the
					// returned collection is written, so read-only collection properties still
					// accept indexed writes.
					if (!string.IsNullOrEmpty(indexText))
					{
						SetIndexedValue(property.GetValue(target), value, indexText);
					}
					else if (property.CanWrite)
					{
						SetMemberValue(target, property, value);
					}
					// Returning here means a read-only property without an index is left unchanged
					// without any error.
					return;
				}
				FieldInfo field = type.GetField(name);
				if (field != null)
				{
					if (!string.IsNullOrEmpty(indexText))
					{
						SetIndexedValue(field.GetValue(target), value, indexText);
					}
					else if (!field.IsInitOnly)
					{
						SetMemberValue(target, field, value);
					}
				}
			}
		}

		public static string _format(string format, params object[] args)
		{
			// Without arguments the format is returned as is, so its braces are never parsed; for
			// example _format("{0}") returns "{0}".
			if (args == null || args.Length == 0)
			{
				return format;
			}
			List<object> list = new List<object>();
			object[] array = args;
			// Each argument is turned into text first, so ("{0}+{1}", "a", 2) gives "\"a\"+2".
			foreach (object value in array)
			{
				list.Add(FormatArgument(value));
			}
			return string.Format(CultureInfo.InvariantCulture, format, list.ToArray());
		}

		public static bool _anyObjectIsBoolean(object value)
		{
			return ScriptValues.IsBoolean(value);
		}

		public static bool _anyObjectIsNumber(object value)
		{
			return ScriptValues.IsNumber(value);
		}

		public static bool _anyObjectIsString(object value)
		{
			return ScriptValues.IsString(value);
		}

		public static bool _anyObjectIsDate(object value)
		{
			return ScriptValues.IsDate(value);
		}

		public static bool _anyObjectToBoolean(object value)
		{
			return ScriptValues.ToBoolean(value);
		}

		public static double _anyObjectToNumber(object value)
		{
			return ScriptValues.ToDouble(value);
		}

		public static string _anyObjectToString(object value)
		{
			return ScriptValues.ToString(value);
		}

		public static ScriptDate _anyObjectToDate(object value)
		{
			return ScriptValues.ToDate(value);
		}

		private static string FormatArgument(object value)
		{
			// Both null and JSON null render as an empty string.
			if (value == null)
			{
				return "";
			}
			if (value is JsonElement)
			{
				JsonElement element = (JsonElement)value;
				if (element.ValueKind == JsonValueKind.Null)
				{
					return "";
				}
			}
			if (value is string)
			{
				return $"\"{value}\"";
			}
			// Non-string JsonElements skip the list and number cases below and fall through to
			// serialization.
			if (value is JsonElement)
			{
				JsonElement val = (JsonElement)value;
				if (val.ValueKind == JsonValueKind.String)
				{
					return $"\"{val}\"";
				}
			}
			else
			{
				IList list = value as IList;
				if (list != null)
				{
					// Lists are joined with ", " recursively and without brackets, so a list
					// holding 1 and "x" renders as 1, "x".
					string text = "";
					for (int j = 0; j < list.Count; j++)
					{
						string text2 = FormatArgument(list[j]);
						text = ((j != 0) ? (text + ", " + text2) : (text + text2));
					}
					return text + "";
				}
				// For boxed values, "is double?" matches the same objects as "is double", so the
				// unboxing cast succeeds.
				if (value is double || value is double?)
				{
					double num = (double)value;
					return num.ToString(CultureInfo.InvariantCulture);
				}
				if (value is int || value is int?)
				{
					int num2 = (int)value;
					return num2.ToString(CultureInfo.InvariantCulture);
				}
				if (value is long || value is long?)
				{
					long num3 = (long)value;
					return num3.ToString(CultureInfo.InvariantCulture);
				}
			}
			// Any other value is serialized, and a string result is quoted like a plain string.
			JsonElement val2 = JsonHelper.SerializeToJsonElement(value);
			if (val2.ValueKind == JsonValueKind.String)
			{
				return $"\"{val2}\"";
			}
			return val2.ToString();
		}

		private static object GetMemberValue(object target, string name, bool fieldsOnly = false)
		{
			// fieldsOnly skips both the dictionary lookup and the property lookup.
			if (!fieldsOnly)
			{
				IDictionary dictionary = target as IDictionary;
				if (dictionary != null)
				{
					if (!dictionary.Contains(name))
					{
						return null;
					}
					return dictionary[name];
				}
			}
			if (target != null)
			{
				if (!string.IsNullOrEmpty(name))
				{
					Type type = target as Type;
					// A Type target reads a public static field, which must exist, because
					// GetValue is called on the lookup result directly.
					if (type != null)
					{
						return type.GetField(name, BindingFlags.Static | BindingFlags.Public).GetValue(null);
					}
					string indexText = null;
					int bracket = name.LastIndexOf("[");
					if (bracket >= 0 && name[name.Length - 1] == ']')
					{
						indexText = name.Substring(bracket + 1, name.Length - bracket - 2);
						name = name.Substring(0, bracket);
					}
					Type type2 = target.GetType();
					if (!fieldsOnly)
					{
						// A property wins over a field of the same name, and an index suffix is
						// resolved on the member's value.
						PropertyInfo property = type2.GetProperty(name);
						if (property != null)
						{
							object value = property.GetValue(target);
							if (!string.IsNullOrEmpty(indexText))
							{
								return GetIndexedValue(value, indexText);
							}
							return value;
						}
					}
					FieldInfo field = type2.GetField(name);
					if (field != null)
					{
						object value2 = field.GetValue(target);
						if (!string.IsNullOrEmpty(indexText))
						{
							return GetIndexedValue(value2, indexText);
						}
						return value2;
					}
				}
			}
			// A null target, an empty name or an unknown member gives null.
			return null;
		}

		private static object GetIndexedValue(object target, string indexText)
		{
			int result;
			// Numeric text selects an int indexer and other text a string indexer, for example "2"
			// calls Item[int] and "key" calls Item[string]; a target without the matching indexer
			// throws.
			object[] array = (int.TryParse(indexText, out result) ? new object[1] { result } : new object[1] { indexText });
			Type type = target.GetType();
			return type.GetProperty("Item", new Type[1] { array[0].GetType() }).GetValue(target, array);
		}

		private static void SetIndexedValue(object target, object value, string indexText)
		{
			int result;
			object[] array2;
			if (int.TryParse(indexText, out result))
			{
				// When the target's type name is JArray, the index is passed as a double, so "2"
				// becomes 2.0; other targets get an int.
				object[] array = ((target.GetType().Name != "JArray") ? new object[1] { result } : new object[1] { (double)result });
				array2 = array;
			}
			else
			{
				array2 = new object[1] { indexText };
			}
			object[] index = array2;
			// The lookup gives no parameter types, so a type with several indexers throws
			// AmbiguousMatchException; a read-only indexer is skipped without any error.
			PropertyInfo property = target.GetType().GetProperty("Item");
			if (property.CanWrite)
			{
				SetMemberValue(target, property, value, index);
			}
		}

		private static void SetMemberValue(object target, MemberInfo member, object value, object[] index = null)
		{
			Type type = null;
			if (member.MemberType == MemberTypes.Property)
			{
				type = ((PropertyInfo)member).PropertyType;
			}
			else
			{
				// Only fields and properties can be set; any other member kind throws
				// ChartErrorException with InvalidMemberType.
				if (member.MemberType != MemberTypes.Field)
				{
					object[] array = new object[1] { member };
					throw new ChartErrorException(ErrorCode.InvalidMemberType, array);
				}
				type = ((FieldInfo)member).FieldType;
			}
			// Null or assignable values are stored directly, with index passed on for indexer
			// writes.
			if (value == null || type.IsAssignableFrom(value.GetType()))
			{
				if (member.MemberType == MemberTypes.Field)
				{
					((FieldInfo)member).SetValue(target, value);
				}
				else
				{
					((PropertyInfo)member).SetValue(target, value, index);
				}
			}
			else
			{
				// A mismatched type is only converted when the member carries ConverterAttribute;
				// otherwise InvalidValueType is thrown.
				if (member.GetCustomAttributes(typeof(ConverterAttribute)).Count() <= 0)
				{
					throw new ChartErrorException(ErrorCode.InvalidValueType, Array.Empty<object>());
				}
				IJsonConversionConfig config = null;
				object converter = null;
				JsonElement? json = null;
				if (value is JsonElement)
				{
					JsonElement element = (JsonElement)value;
					json = element;
				}
				else if (_anyObjectIsNumber(value) || _anyObjectIsString(value) || _anyObjectIsBoolean(value) || value.GetType().Equals(typeof(object)))
				{
					ChartValue chartValue = value as ChartValue;
					if (chartValue != null)
					{
						value = chartValue.Value;
					}
					byte[] bytes = JsonSerializer.SerializeToUtf8Bytes(value);
					JsonElement rootElement = JsonDocument.Parse(bytes).RootElement;
					// Clone detaches the element from the JsonDocument, so it stays usable after
					// the document goes away.
					json = rootElement.Clone();
				}
				if (!json.HasValue)
				{
					return;
				}
				bool? strict = null;
				config = new ParseOptions(strict);
				converter = JsonPopulator.c(member, json.Value, config);
				// When no converter comes back, the member keeps its old value.
				if (converter == null)
				{
					return;
				}
				// Convert is found by reflection and called with the JSON element and the same
				// config.
				MethodInfo convertMethod = converter.GetType().GetMethod("Convert");
				value = convertMethod.Invoke(converter, new object[2] { json.Value, config });
				Type underlyingType = Nullable.GetUnderlyingType(type);
				if (type.IsEnum)
				{
					value = Enum.Parse(type, value.ToString());
				}
				else if (underlyingType != null && underlyingType.IsEnum)
				{
					value = Enum.Parse(underlyingType, value.ToString());
				}
				else if (type == typeof(double) || underlyingType == typeof(double))
				{
					value = ScriptValues.ToDouble(value);
				}
				else if ((type == typeof(string)) && value is string)
				{
					value = ScriptValues.ToString(value);
				}
				else if (type == typeof(bool))
				{
					value = ScriptValues.ToBoolean(value);
				}
				if (member.MemberType == MemberTypes.Field)
				{
					((FieldInfo)member).SetValue(target, value);
				}
				else
				{
					((PropertyInfo)member).SetValue(target, value, index);
				}
			}
		}
	}
}
