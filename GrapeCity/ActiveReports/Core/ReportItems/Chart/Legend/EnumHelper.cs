/*
 * Supports chart legend code with three kinds of helpers: message lookup for chart errors,
 * operators that apply script-value rules to untyped operands, and conversions between enums and
 * JSON elements, strings, numbers or boxed objects. The operators turn their operands into
 * doubles, booleans or strings through ScriptValues before combining them, and several compare
 * against entries from EmbeddedArrays. The enum converters return null when no defined member
 * matches, so callers must handle a missing result. The object overload of _toEnumValueOrNull
 * picks the number, string or JSON overload at run time.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

#nullable disable

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
      internal class ErrorMessages
  {
      public static string _errorMessage(ErrorCode error)
      {
          string name = ConvertHelper.toString((object) error);
          // The resource name is the error code's text from ConvertHelper, read in the resource
          // set's culture. If no resource has that name, the string from ResourceStrings is used
          // instead.
          return (GrapeCity.DataVisualization.Chart.Resources.GrapeCity_DataVisualization_Chart.ResourceManager.GetString(name, GrapeCity.DataVisualization.Chart.Resources.GrapeCity_DataVisualization_Chart.Culture)) ?? ResourceStrings.LookupString("", 62424);
      }
      }
      internal class ChartException2 : ChartException
  {
      /// <summary>
      /// The message comes from a fixed code read from the table, not from errorCode. errorCode and
      /// args go unchanged to ChartException.
      /// </summary>
      public ChartException2(ErrorCode errorCode, params object[] args) : base(ErrorMessages._errorMessage((ErrorCode) EmbeddedArrays.GetInt(19)), errorCode, args)
      {
      }
      }
      internal class ExpressionOperators
  {
      /// <summary>
      /// ChartValue instances and null both return the same table-derived result. Any other value
      /// compares its IsPrimitive flag, as 0 or 1, against table entry 0.
      /// </summary>
      public static bool _isObject(object value)
      {
          if (value is ChartValue)
          {
              return EmbeddedArrays.GetInt(0) != 0;
          }
          if ((value == null ? 0 : 1) == 0)
          {
              return EmbeddedArrays.GetInt(0) != 0;
          }
          return (value.GetType().IsPrimitive ? 1 : 0) == EmbeddedArrays.GetInt(0);
      }
      public static bool _and(object left, object right)
      {
          // The right operand is converted only when the left one is truthy, so its conversion is
          // skipped otherwise.
          if (ScriptValues.ToBoolean(left))
          {
              return ScriptValues.ToBoolean(right);
          }
          return EmbeddedArrays.GetInt(0) != 0;
      }
      public static bool _or(object left, object right)
      {
          if ((!ScriptValues.ToBoolean(left) ? 0 : 1) == 0)
          {
              return ScriptValues.ToBoolean(right);
          }
          return EmbeddedArrays.GetInt(1) != 0;
      }
      public static bool _equal(object left, object right)
      {
          return ScriptValues.Compare(left, right) == EmbeddedArrays.GetInt(0);
      }
      public static bool _notEqual(object left, object right)
      {
          return (_equal(left, right) ? 1 : 0) == EmbeddedArrays.GetInt(0);
      }
      public static bool _greaterThan(object left, object right)
      {
          return ScriptValues.ToDouble(left) > ScriptValues.ToDouble(right);
      }
      public static bool _greaterThanOrEqual(object left, object right)
      {
          // The negated comparison becomes 0 or 1 and is checked against table entry 0. With a NaN
          // operand, >= is false, so the flag is 1.
          return (!(ScriptValues.ToDouble(left) >= ScriptValues.ToDouble(right)) ? 1 : 0) == EmbeddedArrays.GetInt(0);
      }
      public static bool _lessThan(object left, object right)
      {
          return ScriptValues.ToDouble(left) < ScriptValues.ToDouble(right);
      }
      public static bool _lessThanOrEqual(object left, object right)
      {
          return (!(ScriptValues.ToDouble(left) <= ScriptValues.ToDouble(right)) ? 1 : 0) == EmbeddedArrays.GetInt(0);
      }
      public static object _add(object left, object right)
      {
          // If either side is a string, both are turned to text and joined, so a number plus a
          // string gives text, not a sum.
          if (ScriptValues.IsString(left) || ScriptValues.IsString(right))
          {
              return ScriptValues.ToString(left) + ScriptValues.ToString(right);
          }
          return ScriptValues.ToDouble(left) + ScriptValues.ToDouble(right);
      }
      public static double _subtract(object left, object right)
      {
          return ScriptValues.ToDouble(left) - ScriptValues.ToDouble(right);
      }
      public static double _multiply(object left, object right)
      {
          return ScriptValues.ToDouble(left) * ScriptValues.ToDouble(right);
      }
      public static double _divide(object left, object right)
      {
          // Uses double arithmetic, so dividing by zero gives infinity or NaN rather than
          // throwing.
          return ScriptValues.ToDouble(left) / ScriptValues.ToDouble(right);
      }
      public static double _modulo(object left, object right)
      {
          // C# remainder keeps the dividend's sign: 7 % 3 is 1 and -7 % 3 is -1.
          return ScriptValues.ToDouble(left) % ScriptValues.ToDouble(right);
      }
      public static bool _not(object value)
      {
          return (ScriptValues.ToBoolean(value) ? 1 : 0) == EmbeddedArrays.GetInt(0);
      }
      public static double _negative(object value)
      {
          return -ScriptValues.ToDouble(value);
      }
      public static double _positive(object value)
      {
          return ScriptValues.ToDouble(value);
      }
      }
      internal class EnumHelper
  {
      public static string _toEnumStringFromEnumValue(int value, Type type)
      {
          // Enum.ToObject accepts undefined values, and ToString then prints the number, so 99
          // gives "99" if no member has that value.
          return Enum.ToObject(type, value).ToString();
      }
      
      /// <summary>
      /// type is not used; the result is the enum's own name text.
      /// </summary>
      public static string _toEnumStringFromEnumValue(Enum value, Type type)
      {
          return value.ToString();
      }
      
      /// <summary>
      /// Only string and number JSON kinds, matched through table entries, can produce a value.
      /// Every other kind returns null.
      /// </summary>
      public static T? _toEnumValueOrNullFromJsonElement<T>(System.Text.Json.JsonElement value, Type type) where T : struct, Enum
      {
          if ((int) value.ValueKind == EmbeddedArrays.GetInt(14))
          {
              string str = value.GetString();
              // Null, empty or whitespace text skips the parse. Enum.TryParse also accepts numeric
              // text such as "5", even if no member is defined for it.
              if ((!String.IsNullOrWhiteSpace(str) ? 0 : 1) == 0)
              {
                  T t;
                  if (Enum.TryParse<T>(str, out t))
                  {
                      return t;
                  }
              }
          }
          if ((int) value.ValueKind == EmbeddedArrays.GetInt(19))
          {
              double d = value.GetDouble();
              if (HashHelper._isInteger(d))
              {
                  // Enum.IsDefined with an int needs an enum whose underlying type is int; other
                  // underlying types make it throw.
                  if (!Enum.IsDefined(type, (int) d))
                  {
                      return null;
                  }
                  return (T) Enum.ToObject(type, (int) d);
              }
          }
          return null;
      }
      
      public static T _toNonNullEnumValue<T>(T? value) where T : struct, Enum
      {
          // Throws InvalidOperationException when value has no value.
          return value!.Value;
      }
      public static int? _toEnumValueOrNull(System.Text.Json.JsonElement value, Type type)
      {
          if ((int) value.ValueKind == EmbeddedArrays.GetInt(14))
          {
              string name = value.GetString();
              // The name must match a member exactly, so numeric text or a different case returns
              // null. Unboxing the parsed enum to int needs an int-based enum.
              if (Enum.IsDefined(type, name))
              {
                  return (int) Enum.Parse(type, name);
              }
          }
          if ((int) value.ValueKind == EmbeddedArrays.GetInt(19))
          {
              double d = value.GetDouble();
              // Non-integers such as 2.5 are rejected here, while the double overload rounds them.
              if ((!HashHelper._isInteger(d) ? 0 : 1) == 0)
              {
                  return null;
              }
              int i = (int) d;
              if (Enum.IsDefined(type, i))
              {
                  return i;
              }
          }
          return null;
      }
      
      /// <summary>
      /// A null value makes Enum.IsDefined throw instead of returning null.
      /// </summary>
      public static int? _toEnumValueOrNull(string value, Type type)
      {
          string name = value;
          if (Enum.IsDefined(type, name))
          {
              return (int) Enum.Parse(type, name);
          }
          return null;
      }
      public static int? _toEnumValueOrNull(double value, Type type)
      {
          // Convert.ToInt32 rounds to even, so 2.5 gives 2 and 3.5 gives 4. Values outside the int
          // range throw OverflowException.
          int i = Convert.ToInt32(value);
          if (Enum.IsDefined(type, i))
          {
              return i;
          }
          return null;
      }
      /// <summary>
      /// Checks run in order: number, then string, then JsonElement. Anything else returns null.
      /// </summary>
      public static int? _toEnumValueOrNull(object value, Type type)
      {
          if (ValueHelper._anyObjectIsNumber(value))
          {
              return _toEnumValueOrNull(ValueHelper._anyObjectToNumber(value), type);
          }
          if (ValueHelper._anyObjectIsString(value))
          {
              return _toEnumValueOrNull(HashHelper._anyObjectToString(value), type);
          }
          if (value is System.Text.Json.JsonElement)
          {
              System.Text.Json.JsonElement jsonElement = (System.Text.Json.JsonElement) value;
              return _toEnumValueOrNull(jsonElement, type);
          }
          return null;
      }
      public static T _enumValueToEnum<T>(int value, Type type) where T : Enum
      {
          return (T) Enum.ToObject(type, value);
      }
      public static List<string> _getEnumStringValues(Type type)
      {
          // Names come in the order Enum.GetNames returns them, sorted by underlying value.
          return Enum.GetNames(type).ToList<string>();
      }
      public static bool _equalWithEnum<TEnum>(double a, TEnum b) where TEnum : Enum
      {
          // The unboxing cast needs an int-based enum. For example, 2.0 equals a member whose
          // value is 2.
          return a == (int) (object) b;
      }
      
      public static T _toNonNullEnum<T>(T? value, T defaultValue) where T : struct, IConvertible
      {
          // The value goes through its name and Enum.Parse, so T must be an enum at run time even
          // though the constraint allows any IConvertible struct.
          return !value.HasValue ? defaultValue : (T)Enum.Parse(typeof(T), value.ToString());
      }
      }
}
