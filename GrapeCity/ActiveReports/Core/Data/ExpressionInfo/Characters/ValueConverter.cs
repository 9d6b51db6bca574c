/*
 * Converts arbitrary object values to CLR primitives, enums, strings, Guids, char arrays and other
 * types, and builds LINQ expression trees that call those same conversions. MakeExpression picks a
 * static To* method from the target type and caches its MethodInfo in a static field on first use.
 * For enum and miscellaneous targets, the target type is passed as a constant argument and the
 * object result is cast back. ToType does the same dispatch at run time: it returns defaults for
 * null, routes nullable targets through their underlying type, and falls back to TypeDescriptor
 * converters. DateInterval values map to and from short codes or names through a case-insensitive
 * table and ToIntervalString.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Linq.Expressions;
using System.Reflection;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;

namespace GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters {
    internal class ValueConverter {
        /// <summary>
        /// MethodInfo cache, one field per To* method, filled lazily by MakeExpression the first
        /// time each target kind is requested. Access is not synchronized, so two threads racing on
        /// a first call both store the same method. _toEnum and _toType are shared by every enum or
        /// other target type, because those methods receive the concrete type as an argument rather
        /// than baking it into the MethodInfo.
        /// </summary>
        static MethodInfo _toType; static MethodInfo _toEnum; static MethodInfo _toBoolean; static MethodInfo _toChar; static MethodInfo _toSByte; static MethodInfo _toByte; static MethodInfo _toInt16; static MethodInfo _toUInt16; static MethodInfo _toInt32; static MethodInfo _toUInt32; static MethodInfo _toInt64; static MethodInfo _toUInt64; static MethodInfo _toSingle; static MethodInfo _toDouble; static MethodInfo _toDecimal; static MethodInfo _toDateTime; static MethodInfo _toString;

        /// <summary>
        /// Returns an expression that evaluates to the converted value with static type `type`. The
        /// To* methods take an object parameter, so `value` is passed where an object is expected.
        /// For example, asking for short emits a direct call to ToInt16, and asking for DayOfWeek
        /// emits (DayOfWeek)ToEnum(value, typeof(DayOfWeek)).
        /// </summary>
        public static Expression MakeExpression(Expression value, Type type) {
            // By-ref types such as those of ref or out parameters are unwrapped to their element
            // type, so a ref int target is handled exactly like int and gets ToInt32.
            if (type.IsByRef)
                return MakeExpression(value, type.GetElementType());
            // Enums must be caught before the type-code switch, because Type.GetTypeCode reports
            // an enum's underlying integer code. Without this check, an Int32-based enum would get
            // ToInt32 and produce a plain int instead of the enum.
            if (type.GetTypeInfo().IsEnum) {
                if (_toEnum == null)
                    _toEnum = GetMethod(_ => ToEnum(null, type));
                return MakeConvertedCall(_toEnum, value, type);
            }
            // An object target needs no conversion, only a reference conversion or boxing of the
            // value expression.
            if (type == typeof(object))
                return Expression.Convert(value, type);
            // Nullable<T>, Guid, char[] and other structs or classes report TypeCode.Object and
            // fall to the default branch. DBNull and Empty do the same, so their handling is
            // decided at run time by ToType.
            switch (Type.GetTypeCode(type)) {
                case TypeCode.Boolean:
                    if (_toBoolean == null)
                        _toBoolean = GetMethod<bool>(_ => ToBoolean(null));
                    return MakeCall(_toBoolean, value);
                case TypeCode.Char:
                    if (_toChar == null)
                        _toChar = GetMethod(_ => ToChar(null));
                    return MakeCall(_toChar, value);
                case TypeCode.SByte:
                    if (_toSByte == null)
                        _toSByte = GetMethod(_ => ToSByte(null));
                    return MakeCall(_toSByte, value);
                case TypeCode.Byte:
                    if (_toByte == null)
                        _toByte = GetMethod(_ => ToByte(null));
                    return MakeCall(_toByte, value);
                case TypeCode.Int16:
                    if (_toInt16 == null)
                        _toInt16 = GetMethod(_ => ToInt16(null));
                    return MakeCall(_toInt16, value);
                case TypeCode.UInt16:
                    if (_toUInt16 == null)
                        _toUInt16 = GetMethod(_ => ToUInt16(null));
                    return MakeCall(_toUInt16, value);
                case TypeCode.Int32:
                    if (_toInt32 == null)
                        _toInt32 = GetMethod(_ => ToInt32(null));
                    return MakeCall(_toInt32, value);
                case TypeCode.UInt32:
                    if (_toUInt32 == null)
                        _toUInt32 = GetMethod(_ => ToUInt32(null));
                    return MakeCall(_toUInt32, value);
                case TypeCode.Int64:
                    if (_toInt64 == null)
                        _toInt64 = GetMethod(_ => ToInt64(null));
                    return MakeCall(_toInt64, value);
                case TypeCode.UInt64:
                    if (_toUInt64 == null)
                        _toUInt64 = GetMethod(_ => ToUInt64(null));
                    return MakeCall(_toUInt64, value);
                case TypeCode.Single:
                    if (_toSingle == null)
                        _toSingle = GetMethod(_ => ToSingle(null));
                    return MakeCall(_toSingle, value);
                case TypeCode.Double:
                    if (_toDouble == null)
                        _toDouble = GetMethod(_ => ToDouble(null));
                    return MakeCall(_toDouble, value);
                case TypeCode.Decimal:
                    if (_toDecimal == null)
                        _toDecimal = GetMethod(_ => ToDecimal(null));
                    return MakeCall(_toDecimal, value);
                case TypeCode.DateTime:
                    if (_toDateTime == null)
                        _toDateTime = GetMethod(_ => ToDateTime(null));
                    return MakeCall(_toDateTime, value);
                case TypeCode.String:
                    if (_toString == null)
                        _toString = GetMethod(_ => ToString(null));
                    return MakeCall(_toString, value);
                // Any type not matched above is converted at run time by ToType, with the target
                // type supplied as a constant.
                default:
                    if (_toType == null)
                        _toType = GetMethod(_ => ToType(null, type));
                    return MakeConvertedCall(_toType, value, type);
            }
        }

        /// <summary>
        /// MakeConvertedCall emits Convert(Call(method, argument, Constant(type)), type): the
        /// object returned by ToEnum or ToType is unboxed or cast to the requested type. MakeCall
        /// is used when the method already returns the exact target type. GetMethod expects the
        /// lambda body to be a direct method call, and the cast throws InvalidCastException for any
        /// other body shape.
        /// </summary>
        static Expression MakeConvertedCall(MethodInfo method, Expression argument, Type type) => Expression.Convert(Expression.Call(method, argument, Expression.Constant(type)), type); static Expression MakeCall(MethodInfo method, Expression argument) => Expression.Call(method, argument); static MethodInfo GetMethod<TResult>(Expression<Func<ValueConverter, TResult>> call) => ((MethodCallExpression)call.Body).Method;

        /// <summary>
        /// Checks run in a fixed order, and earlier checks win. For null, the target's default is
        /// returned: 0 for int, null for reference types, and null for int? because creating a
        /// Nullable&lt;T&gt; instance yields null. A value that is already an instance of the
        /// target is returned untouched. Strings, enums, Guid and string-to-char[] are then
        /// special-cased before the IConvertible switch.
        /// </summary>
        public static object ToType(object value, Type type) {
            if (value == null) return GetDefault(type);
            if (type.GetTypeInfo().IsInstanceOfType(value)) return value;
            if (type == typeof(string)) return ToString(value);
            if (type.GetTypeInfo().IsEnum) return ToEnum(value, type);
            if (type == typeof(Guid)) return ToGuid(value);
            // Only string sources get a char array. Any other value reaches the later branches; an
            // IConvertible such as an int takes the TypeCode.Object case and comes back as is.
            if (type == typeof(char[])) {
                var str = value as string;
                if (str != null) return str.ToCharArray();
            }
            // Non-string values for nullable targets are converted to the underlying type. Nullable
            // targets given strings skip this switch and fall through to TypeDescriptor, which handles
            // Nullable<T> via its nullable converter. TypeCode.Object returns the value unchanged
            // even though it is not an instance of the type.
            if (value is IConvertible && !(value is string) && IsNullable(type))
                return ToType(value, Nullable.GetUnderlyingType(type));
            // Example: "42" with target int goes to ToInt32, which parses it invariantly to 42.
            // 3.7 with target int is cast and truncates to 3.
            if (value is IConvertible && !IsNullable(type)) {
                switch (Type.GetTypeCode(type)) {
                    case TypeCode.Object:
                        return value;

                    case TypeCode.Boolean:
                        return ToBoolean(value);

                    case TypeCode.Char:
                        return ToChar(value);

                    case TypeCode.SByte:
                        return ToSByte(value);

                    case TypeCode.Byte:
                        return ToByte(value);

                    case TypeCode.Int16:
                        return ToInt16(value);

                    case TypeCode.UInt16:
                        return ToUInt16(value);

                    case TypeCode.Int32:
                        return ToInt32(value);

                    case TypeCode.UInt32:
                        return ToUInt32(value);

                    case TypeCode.Int64:
                        return ToInt64(value);

                    case TypeCode.UInt64:
                        return ToUInt64(value);

                    case TypeCode.Single:
                        return ToSingle(value);

                    case TypeCode.Double:
                        return ToDouble(value);

                    case TypeCode.Decimal:
                        return ToDecimal(value);

                    case TypeCode.DateTime:
                        return ToDateTime(value);

                    case TypeCode.String:
                        return ToString(value);
                    default:
                        // Reached for targets whose type code is DBNull or Empty, which have no
                        // conversion here.
                        throw new InvalidCastException();
                }
            }
            // Reached for non-IConvertible values and for strings given to nullable targets. The
            // converter throws NotSupportedException when it cannot convert from the value's type.
            return TypeDescriptor.GetConverter(type).ConvertFrom(value);
        }

        /// <summary>
        /// A non-Guid value is formatted with the invariant culture and parsed by the Guid
        /// constructor, so any text form that constructor accepts works. Unparseable text makes the
        /// constructor throw.
        /// </summary>
        public static Guid ToGuid(object value) {
            if (value is Guid) return (Guid)value;
            return new Guid(Convert.ToString(value, CultureInfo.InvariantCulture));
        }

        /// <summary>
        /// Null gives false. Other values go to Convert.ToBoolean: numbers are true when nonzero,
        /// and strings must read "True" or "False" ignoring case.
        /// </summary>
        public static bool ToBoolean(object value) {
            if (value == null) return false;
            if (value is bool) return (bool)value;
            return Convert.ToBoolean(value, CultureInfo.InvariantCulture);
        }

        public static char ToChar(object value) {
            if (value == null) return '\0';
            switch (Type.GetTypeCode(value.GetType())) {
                case TypeCode.Boolean:
                    return (char)((bool)value ? 1 : 0);
                case TypeCode.Char:
                    return (char)value;
                case TypeCode.SByte:
                    return (char)(sbyte)value;
                case TypeCode.Byte:
                    return (char)(byte)value;
                case TypeCode.Int16:
                    return (char)(short)value;
                case TypeCode.UInt16:
                    return (char)(ushort)value;
                case TypeCode.Int32:
                    return (char)(int)value;
                case TypeCode.UInt32:
                    return (char)(uint)value;
                case TypeCode.Int64:
                    return (char)(long)value;
                case TypeCode.UInt64:
                    return (char)(ulong)value;
                case TypeCode.Single:
                    return (char)(float)value;
                case TypeCode.Double:
                    return (char)(double)value;
                case TypeCode.Decimal:
                    return (char)(decimal)value;
                case TypeCode.String:
                    var str = (string)value;
                    if (str.Length > 0) return str[0];
                    throw new InvalidCastException();
                default:
                    throw new InvalidCastException();
            }
        }

        /// <summary>
        /// The integer converters ToSByte through ToUInt64 share one pattern. Null gives 0 and bool
        /// gives 1 or 0. Other numbers use C# casts: fractions truncate toward zero (2.9 gives 2,
        /// -2.9 gives -2), and in an unchecked context narrowing keeps the low bits (int 300, hex
        /// 12C, becomes sbyte 44). Decimal casts always throw OverflowException when out of range.
        /// Strings go through Convert with the invariant culture, which rejects out-of-range text
        /// such as "300" with OverflowException rather than wrapping.
        /// </summary>
        public static sbyte ToSByte(object value) {
            if (value == null) return (sbyte)0;
            switch (Type.GetTypeCode(value.GetType())) {
                case TypeCode.Boolean:
                    return (sbyte)((bool)value ? 1 : 0);
                case TypeCode.Char:
                    return (sbyte)(char)value;
                case TypeCode.SByte:
                    return (sbyte)value;
                case TypeCode.Byte:
                    return (sbyte)(byte)value;
                case TypeCode.Int16:
                    return (sbyte)(short)value;
                case TypeCode.UInt16:
                    return (sbyte)(ushort)value;
                case TypeCode.Int32:
                    return (sbyte)(int)value;
                case TypeCode.UInt32:
                    return (sbyte)(uint)value;
                case TypeCode.Int64:
                    return (sbyte)(long)value;
                case TypeCode.UInt64:
                    return (sbyte)(ulong)value;
                case TypeCode.Single:
                    return (sbyte)(float)value;
                case TypeCode.Double:
                    return (sbyte)(double)value;
                case TypeCode.Decimal:
                    return (sbyte)(decimal)value;
                case TypeCode.String:
                    return Convert.ToSByte((string)value, CultureInfo.InvariantCulture);
                default:
                    throw new InvalidCastException();
            }
        }

        /// <summary>
        /// In an unchecked context, sign bits are reinterpreted, so sbyte -1 becomes byte 255.
        /// </summary>
        public static byte ToByte(object value) {
            if (value == null) return (byte)0;
            switch (Type.GetTypeCode(value.GetType())) {
                case TypeCode.Boolean:
                    return (byte)((bool)value ? 1 : 0);
                case TypeCode.Char:
                    return (byte)(char)value;
                case TypeCode.SByte:
                    return (byte)(sbyte)value;
                case TypeCode.Byte:
                    return (byte)value;
                case TypeCode.Int16:
                    return (byte)(short)value;
                case TypeCode.UInt16:
                    return (byte)(ushort)value;
                case TypeCode.Int32:
                    return (byte)(int)value;
                case TypeCode.UInt32:
                    return (byte)(uint)value;
                case TypeCode.Int64:
                    return (byte)(long)value;
                case TypeCode.UInt64:
                    return (byte)(ulong)value;
                case TypeCode.Single:
                    return (byte)(float)value;
                case TypeCode.Double:
                    return (byte)(double)value;
                case TypeCode.Decimal:
                    return (byte)(decimal)value;
                case TypeCode.String:
                    return Convert.ToByte((string)value, CultureInfo.InvariantCulture);
                default:
                    throw new InvalidCastException();
            }
        }

        /// <summary>
        /// SByte and Byte values widen implicitly to short without loss.
        /// </summary>
        public static short ToInt16(object value) {
            if (value == null) return (short)0;
            switch (Type.GetTypeCode(value.GetType())) {
                case TypeCode.Boolean:
                    return (short)((bool)value ? 1 : 0);
                case TypeCode.Char:
                    return (short)(char)value;
                case TypeCode.SByte:
                    return (sbyte)value;
                case TypeCode.Byte:
                    return (byte)value;
                case TypeCode.Int16:
                    return (short)value;
                case TypeCode.UInt16:
                    return (short)(ushort)value;
                case TypeCode.Int32:
                    return (short)(int)value;
                case TypeCode.UInt32:
                    return (short)(uint)value;
                case TypeCode.Int64:
                    return (short)(long)value;
                case TypeCode.UInt64:
                    return (short)(ulong)value;
                case TypeCode.Single:
                    return (short)(float)value;
                case TypeCode.Double:
                    return (short)(double)value;
                case TypeCode.Decimal:
                    return (short)(decimal)value;
                case TypeCode.String:
                    return Convert.ToInt16((string)value, CultureInfo.InvariantCulture);
                default:
                    throw new InvalidCastException();
            }
        }

        /// <summary>
        /// Char, Byte and UInt16 widen implicitly; signed sources such as short -1 become 65535 in
        /// an unchecked context.
        /// </summary>
        public static ushort ToUInt16(object value) {
            if (value == null) return (ushort)0;
            switch (Type.GetTypeCode(value.GetType())) {
                case TypeCode.Boolean:
                    return (ushort)((bool)value ? 1 : 0);
                case TypeCode.Char:
                    return (char)value;
                case TypeCode.SByte:
                    return (ushort)(sbyte)value;
                case TypeCode.Byte:
                    return (byte)value;
                case TypeCode.Int16:
                    return (ushort)(short)value;
                case TypeCode.UInt16:
                    return (ushort)value;
                case TypeCode.Int32:
                    return (ushort)(int)value;
                case TypeCode.UInt32:
                    return (ushort)(uint)value;
                case TypeCode.Int64:
                    return (ushort)(long)value;
                case TypeCode.UInt64:
                    return (ushort)(ulong)value;
                case TypeCode.Single:
                    return (ushort)(float)value;
                case TypeCode.Double:
                    return (ushort)(double)value;
                case TypeCode.Decimal:
                    return (ushort)(decimal)value;
                case TypeCode.String:
                    return Convert.ToUInt16((string)value, CultureInfo.InvariantCulture);
                default:
                    throw new InvalidCastException();
            }
        }

        /// <summary>
        /// In an unchecked context, uint 4294967295 becomes -1 and long values keep their low 32
        /// bits. Float, double and decimal truncate toward zero.
        /// </summary>
        public static int ToInt32(object value) {
            if (value == null) return (int)0;
            switch (Type.GetTypeCode(value.GetType())) {
                case TypeCode.Boolean:
                    return (bool)value ? 1 : 0;
                case TypeCode.Char:
                    return (char)value;
                case TypeCode.SByte:
                    return (sbyte)value;
                case TypeCode.Byte:
                    return (byte)value;
                case TypeCode.Int16:
                    return (short)value;
                case TypeCode.UInt16:
                    return (ushort)value;
                case TypeCode.Int32:
                    return (int)value;
                case TypeCode.UInt32:
                    return (int)(uint)value;
                case TypeCode.Int64:
                    return (int)(long)value;
                case TypeCode.UInt64:
                    return (int)(ulong)value;
                case TypeCode.Single:
                    return (int)(float)value;
                case TypeCode.Double:
                    return (int)(double)value;
                case TypeCode.Decimal:
                    return (int)(decimal)value;
                case TypeCode.String:
                    return Convert.ToInt32((string)value, CultureInfo.InvariantCulture);
                default:
                    throw new InvalidCastException();
            }
        }

        /// <summary>
        /// Negative signed sources wrap in an unchecked context, so int -1 becomes 4294967295.
        /// </summary>
        public static uint ToUInt32(object value) {
            if (value == null) return (uint)0;
            switch (Type.GetTypeCode(value.GetType())) {
                case TypeCode.Boolean:
                    return (uint)((bool)value ? 1 : 0);
                case TypeCode.Char:
                    return (char)value;
                case TypeCode.SByte:
                    return (uint)(sbyte)value;
                case TypeCode.Byte:
                    return (byte)value;
                case TypeCode.Int16:
                    return (uint)(short)value;
                case TypeCode.UInt16:
                    return (ushort)value;
                case TypeCode.Int32:
                    return (uint)(int)value;
                case TypeCode.UInt32:
                    return (uint)value;
                case TypeCode.Int64:
                    return (uint)(long)value;
                case TypeCode.UInt64:
                    return (uint)(ulong)value;
                case TypeCode.Single:
                    return (uint)(float)value;
                case TypeCode.Double:
                    return (uint)(double)value;
                case TypeCode.Decimal:
                    return (uint)(decimal)value;
                case TypeCode.String:
                    return Convert.ToUInt32((string)value, CultureInfo.InvariantCulture);
                default:
                    throw new InvalidCastException();
            }
        }

        /// <summary>
        /// Every integral source except UInt64 widens without loss. ulong values above
        /// long.MaxValue become negative in an unchecked context.
        /// </summary>
        public static long ToInt64(object value) {
            if (value == null) return (long)0;
            switch (Type.GetTypeCode(value.GetType())) {
                case TypeCode.Boolean:
                    return (bool)value ? 1 : 0;
                case TypeCode.Char:
                    return (char)value;
                case TypeCode.SByte:
                    return (sbyte)value;
                case TypeCode.Byte:
                    return (byte)value;
                case TypeCode.Int16:
                    return (short)value;
                case TypeCode.UInt16:
                    return (ushort)value;
                case TypeCode.Int32:
                    return (int)value;
                case TypeCode.UInt32:
                    return (uint)value;
                case TypeCode.Int64:
                    return (long)value;
                case TypeCode.UInt64:
                    return (long)(ulong)value;
                case TypeCode.Single:
                    return (long)(float)value;
                case TypeCode.Double:
                    return (long)(double)value;
                case TypeCode.Decimal:
                    return (long)(decimal)value;
                case TypeCode.String:
                    return Convert.ToInt64((string)value, CultureInfo.InvariantCulture);
                default:
                    throw new InvalidCastException();
            }
        }

        /// <summary>
        /// Negative signed sources wrap in an unchecked context, so long -1 becomes ulong.MaxValue.
        /// </summary>
        public static ulong ToUInt64(object value) {
            if (value == null) return (ulong)0;
            switch (Type.GetTypeCode(value.GetType())) {
                case TypeCode.Boolean:
                    return (ulong)((bool)value ? 1 : 0);
                case TypeCode.Char:
                    return (char)value;
                case TypeCode.SByte:
                    return (ulong)(sbyte)value;
                case TypeCode.Byte:
                    return (byte)value;
                case TypeCode.Int16:
                    return (ulong)(short)value;
                case TypeCode.UInt16:
                    return (ushort)value;
                case TypeCode.Int32:
                    return (ulong)(int)value;
                case TypeCode.UInt32:
                    return (uint)value;
                case TypeCode.Int64:
                    return (ulong)(long)value;
                case TypeCode.UInt64:
                    return (ulong)value;
                case TypeCode.Single:
                    return (ulong)(float)value;
                case TypeCode.Double:
                    return (ulong)(double)value;
                case TypeCode.Decimal:
                    return (ulong)(decimal)value;
                case TypeCode.String:
                    return Convert.ToUInt64((string)value, CultureInfo.InvariantCulture);
                default:
                    throw new InvalidCastException();
            }
        }

        /// <summary>
        /// Unlike the integer converters, this delegates everything except null to Convert. Strings
        /// are parsed with '.' as the decimal separator regardless of the current culture, so "1.5"
        /// gives 1.5.
        /// </summary>
        public static float ToSingle(object value) {
            if (value == null) return (float)0;
            return Convert.ToSingle(value, CultureInfo.InvariantCulture);
        }

        public static double ToDouble(object value) {
            if (value == null) return (double)0;
            return Convert.ToDouble(value, CultureInfo.InvariantCulture);
        }

        public static decimal ToDecimal(object value) {
            return Convert.ToDecimal(value, CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Null stays null rather than becoming an empty string. The check order matters: strings
        /// pass through, char arrays are joined, and DateInterval becomes its short code, so Month
        /// gives "m" and not the enum name. Everything else is formatted invariantly, so 1.5 always
        /// becomes "1.5".
        /// </summary>
        public static string ToString(object value) {
            if (value == null) return null; 
            var str = value as string; 
            if (str != null) return str;
            char[] arr;
            if ((arr = value as char[]) != null) return new string(arr);
            if (value is DateInterval) return ToIntervalString((DateInterval)value);
            return Convert.ToString(value, CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// There is no null check here; every value, including null, is handed to
        /// Convert.ToDateTime with the invariant culture, so parsed text does not depend on the
        /// machine's regional settings.
        /// </summary>
        public static DateTime ToDateTime(object value) {
            return Convert.ToDateTime(value, CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Lookups ignore case, so "M", "m" and "MONTH" all give Month. "y" maps to DayOfYear, not
        /// Year; only "yyyy" or "Year" gives Year. Short codes reproduce the strings
        /// ToIntervalString emits, so a DateInterval formatted by ToString parses back to itself.
        /// </summary>
        private static readonly IDictionary<string, DateInterval> DateIntervals =
           new Dictionary<string, DateInterval> (StringComparer.OrdinalIgnoreCase) { { "yyyy", DateInterval.Year }, { "y", DateInterval.DayOfYear }, { "m", DateInterval.Month }, { "d", DateInterval.Day }, { "h", DateInterval.Hour }, { "n", DateInterval.Minute }, { "s", DateInterval.Second }, { "ww", DateInterval.WeekOfYear }, { "w", DateInterval.Weekday }, { "q", DateInterval.Quarter }, { "Year", DateInterval.Year }, { "Quarter", DateInterval.Quarter }, { "Month", DateInterval.Month }, { "DayOfYear", DateInterval.DayOfYear }, { "Day", DateInterval.Day }, { "WeekOfYear", DateInterval.WeekOfYear }, { "Weekday", DateInterval.Weekday }, { "Hour", DateInterval.Hour }, { "Minute", DateInterval.Minute }, { "Second", DateInterval.Second } };

        /// <summary>
        /// Null gives the enum's zero value through GetDefault. For DateInterval, strings are
        /// resolved only through the DateIntervals table, and unknown text throws
        /// ArgumentException. Strings for other enums go to the type's TypeDescriptor converter.
        /// Non-string values go to Enum.ToObject, so 2 yields the member with value 2 even when no
        /// such member is defined.
        /// </summary>
        public static object ToEnum(object value, Type type) {
            if (value == null) return GetDefault(type); var str = value as string; if (str != null) {
                if (type == typeof(DateInterval)) {
                DateInterval interval;
                if (DateIntervals.TryGetValue(str, out interval)) return interval;
                throw new ArgumentException("Invalid date interval value!");
                } return TypeDescriptor.GetConverter(type).ConvertFrom(value);
            } return Enum.ToObject(type, value);
        }

        /// <summary>
        /// GetDefault boxes a value type's default, which is null for Nullable&lt;T&gt;, and
        /// returns null for reference types. IsNullable matches only closed Nullable&lt;T&gt;
        /// types. ToIntervalString returns the short code for each DateInterval member; any
        /// undefined numeric value throws ArgumentOutOfRangeException.
        /// </summary>
        static object GetDefault(Type type) => type.GetTypeInfo().IsValueType ? Activator.CreateInstance(type) : null; static bool IsNullable(Type type) => type.GetTypeInfo().IsGenericType && type.GetGenericTypeDefinition() == typeof(Nullable<>); static string ToIntervalString(DateInterval interval) {switch (interval) {
case DateInterval.Year:
                // Quarter maps to "q" and DayOfYear to "y"; each code is a key of DateIntervals
                // that maps back to the same member.
                return "yyyy"; case DateInterval.Quarter: return "q"; case DateInterval.Month: return "m"; case DateInterval.DayOfYear:
                return "y"; case DateInterval.Day: return "d"; case DateInterval.WeekOfYear: return "ww"; case DateInterval.Weekday: return "w"; case DateInterval.Hour:
                return "h"; case DateInterval.Minute: return "n"; case DateInterval.Second: return "s"; default: throw new ArgumentOutOfRangeException("value");
}}
    }
}
