/*
 * Implements expression-engine conversion functions that turn Variant arguments into a converted
 * Variant by delegating to System.Convert. Each single-argument method switches on the argument's
 * VariantType, unwraps it with the matching explicit cast, calls the Convert overload for that CLR
 * type, and wraps the result in a new Variant. Most methods hand back an Error argument unchanged,
 * so errors flow through nested expressions. Where two arguments are checked, the first argument's
 * error takes precedence. Array-taking overloads require a minimum argument count and read their
 * arguments by position. Conversion failures surface as the exceptions System.Convert throws.
 */
using System;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal static partial class BuiltInFunctions
	{
		private static partial class ConversionFunctions2
		{
			/// <summary>
			/// Converts to a 32-bit float, and a Single input is returned as is. A Double outside
			/// float range becomes infinity rather than throwing, and the DateTime overload of
			/// Convert always throws InvalidCastException.
			/// </summary>
			public static Variant ToSingle(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Error:
					return v0;
				case VariantType.Int32:
					return new Variant(Convert.ToSingle((int)v0));
				case VariantType.Int64:
					return new Variant(Convert.ToSingle((long)v0));
				case VariantType.UInt64:
					return new Variant(Convert.ToSingle((ulong)v0));
				case VariantType.Single:
					return v0;
				case VariantType.Double:
					return new Variant(Convert.ToSingle((double)(double)v0));
				case VariantType.Decimal:
					return new Variant(Convert.ToSingle((decimal)v0));
				case VariantType.String:
					return new Variant(Convert.ToSingle((string)v0));
				case VariantType.Boolean:
					return new Variant(Convert.ToSingle((bool)v0));
				case VariantType.DateTime:
					return new Variant(Convert.ToSingle((DateTime)v0));
				case VariantType.Object:
					// The object overload relies on the value's IConvertible implementation, and a
					// null object yields 0.
					return new Variant(Convert.ToSingle((object)v0.ToObject()));
				default:
					return new Variant(Convert.ToSingle((object)v0.ToObject()));
				}
			}

			public static Variant ToDouble(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Error:
					return v0;
				case VariantType.Int32:
					return new Variant(Convert.ToDouble((int)v0));
				case VariantType.Int64:
					return new Variant(Convert.ToDouble((long)v0));
				case VariantType.UInt64:
					return new Variant(Convert.ToDouble((ulong)v0));
				case VariantType.Single:
					return v0;
				case VariantType.Double:
					return new Variant(Convert.ToDouble((double)(double)v0));
				case VariantType.Decimal:
					return new Variant(Convert.ToDouble((decimal)v0));
				case VariantType.String:
					return new Variant(Convert.ToDouble((string)v0));
				case VariantType.Boolean:
					return new Variant(Convert.ToDouble((bool)v0));
				case VariantType.DateTime:
					return new Variant(Convert.ToDouble((DateTime)v0));
				case VariantType.Object:
					return new Variant(Convert.ToDouble((object)v0.ToObject()));
				default:
					return new Variant(Convert.ToDouble((object)v0.ToObject()));
				}
			}

			/// <summary>
			/// A Decimal input is returned unchanged. Convert throws OverflowException for floating
			/// values outside decimal range, including NaN and infinity. It rounds a Single to
			/// about seven significant digits, e.g. 0.1f becomes 0.1m.
			/// </summary>
			public static Variant ToDecimal(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Error:
					return v0;
				case VariantType.Decimal:
					return v0;
				case VariantType.Int32:
					return new Variant(Convert.ToDecimal((int)v0));
				case VariantType.Int64:
					return new Variant(Convert.ToDecimal((long)v0));
				case VariantType.UInt64:
					return new Variant(Convert.ToDecimal((ulong)v0));
				case VariantType.Single:
					return new Variant(Convert.ToDecimal((float)(float)v0));
				case VariantType.Double:
					return new Variant(Convert.ToDecimal((double)(double)v0));
				case VariantType.String:
					return new Variant(Convert.ToDecimal((string)v0));
				case VariantType.Boolean:
					return new Variant(Convert.ToDecimal((bool)v0));
				case VariantType.DateTime:
					return new Variant(Convert.ToDecimal((DateTime)v0));
				case VariantType.Object:
					return new Variant(Convert.ToDecimal((object)v0.ToObject()));
				default:
					return new Variant(Convert.ToDecimal((object)v0.ToObject()));
				}
			}

			/// <summary>
			/// Only the String, DateTime, Object and default routes can produce a date, because
			/// Convert.ToDateTime throws InvalidCastException for every numeric and Boolean
			/// overload. Strings are parsed with the current culture.
			/// </summary>
			public static Variant ToDateTime(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Error:
					return v0;
				case VariantType.DateTime:
					return v0;
				case VariantType.String:
					return new Variant(Convert.ToDateTime((string)v0));
				case VariantType.Int32:
					return new Variant(Convert.ToDateTime((int)v0));
				case VariantType.Int64:
					return new Variant(Convert.ToDateTime((long)v0));
				case VariantType.UInt64:
					return new Variant(Convert.ToDateTime((ulong)v0));
				case VariantType.Boolean:
					return new Variant(Convert.ToDateTime((bool)v0));
				case VariantType.Single:
					return new Variant(Convert.ToDateTime((float)(float)v0));
				case VariantType.Double:
					return new Variant(Convert.ToDateTime((double)(double)v0));
				case VariantType.Decimal:
					return new Variant(Convert.ToDateTime((decimal)v0));
				case VariantType.Object:
					return new Variant(Convert.ToDateTime((object)v0.ToObject()));
				default:
					return new Variant(Convert.ToDateTime((object)v0.ToObject()));
				}
			}

			/// <summary>
			/// A String input is returned unchanged. Numbers and dates are formatted with the
			/// current culture, so 1.5 may render as "1,5". Boolean values give "True" or "False".
			/// </summary>
			public static Variant ToString(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Error:
					return v0;
				case VariantType.String:
					return v0;
				case VariantType.Boolean:
					return new Variant(Convert.ToString((bool)v0));
				case VariantType.Int32:
					return new Variant(Convert.ToString((int)v0));
				case VariantType.Int64:
					return new Variant(Convert.ToString((long)v0));
				case VariantType.UInt64:
					return new Variant(Convert.ToString((ulong)v0));
				case VariantType.Single:
					return new Variant(Convert.ToString((float)(float)v0));
				case VariantType.Double:
					return new Variant(Convert.ToString((double)(double)v0));
				case VariantType.Decimal:
					return new Variant(Convert.ToString((decimal)v0));
				case VariantType.DateTime:
					return new Variant(Convert.ToString((DateTime)v0));
				case VariantType.Object:
					return new Variant(Convert.ToString((object)v0.ToObject()));
				default:
					return new Variant(Convert.ToString((object)v0.ToObject()));
				}
			}

			public static Variant ToString(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.Error || v1.Type == VariantType.Error)
				{
					// The base argument's error is reported only when the value itself is not an
					// Error.
					return (v0.Type == VariantType.Error) ? v0 : v1;
				}
				// The Int32 overload is used if either the value or the base is Int32, except that
				// an Int64 value always goes through the long overload so it is not narrowed.
				if (v0.Type == VariantType.Int32 || (v1.Type == VariantType.Int32 && v0.Type != VariantType.Int64))
				{
					// Convert accepts only bases 2, 8, 10 and 16 and throws ArgumentException for
					// any other base. Negative values are written in two's complement outside base
					// 10, e.g. -1 in base 16 gives "ffffffff".
					return new Variant(Convert.ToString((int)v0, (int)v1));
				}
				// Reached when neither argument is Int32, or when the value is Int64. The value is
				// formatted as 64 bits, so -1 in base 16 gives sixteen f characters.
				return new Variant(Convert.ToString((long)v0, (int)v1));
			}

			/// <summary>
			/// Encodes the byte array held in the Variant, e.g. three bytes become four Base64
			/// characters.
			/// </summary>
			public static Variant ToBase64String(Variant v0)
			{
				Variant result = ((v0.Type != VariantType.Error) ? new Variant(Convert.ToBase64String((byte[])v0.ToObject())) : v0);
				return result;
			}

			/// <summary>
			/// Arguments are the byte array, start offset and byte count, and any extra elements
			/// are ignored. Only the array argument is tested for Error.
			/// </summary>
			public static Variant ToBase64String(Variant[] v)
			{
				if (v.Length < 3)
				{
					throw new ArgumentException("Wrong arguments count");
				}
				if (v[0].Type == VariantType.Error)
				{
					return v[0];
				}
				byte[] inArray = (byte[])v[0].ToObject();
				int offset = (int)v[1];
				int length = (int)v[2];
				return new Variant(Convert.ToBase64String(inArray, offset, length));
			}

			/// <summary>
			/// Arguments are the source array, source offset, byte count and output offset. The
			/// method returns the whole char buffer rather than the number of characters Convert
			/// writes.
			/// </summary>
			public static Variant ToBase64CharArray(Variant[] v)
			{
				if (v.Length < 4)
				{
					throw new ArgumentException("Wrong arguments count");
				}
				if (v[0].Type == VariantType.Error)
				{
					return v[0];
				}
				byte[] inArray = (byte[])v[0].ToObject();
				int offsetIn = (int)v[1];
				int length = (int)v[2];
				int offsetOut = (int)v[3];
				// The buffer is sized from the whole source array at four thirds, rounded up to a
				// multiple of four. For 10 bytes, 13.33 truncates to 13, and 13 % 4 = 1 adds 3,
				// giving 16.
				long num = (long)(1.3333333333333333 * (double)inArray.Length);
				if (num % 4 != 0L)
				{
					num += 4 - num % 4;
				}
				char[] chars = new char[num];
				Convert.ToBase64CharArray(inArray, offsetIn, length, chars, offsetOut);
				return Variant.FromObject(chars);
			}

			/// <summary>
			/// Convert throws FormatException when the string's length or characters are not valid
			/// Base64.
			/// </summary>
			public static Variant FromBase64String(Variant v0)
			{
				Variant result = ((v0.Type != VariantType.Error) ? Variant.FromObject(Convert.FromBase64String((string)v0)) : v0);
				return result;
			}

			/// <summary>
			/// Arguments are the char array, offset and character count. The counted characters
			/// must form valid Base64 or Convert throws FormatException.
			/// </summary>
			public static Variant FromBase64CharArray(Variant[] v)
			{
				if (v.Length < 3)
				{
					throw new ArgumentException("Wrong arguments count");
				}
				if (v[0].Type == VariantType.Error)
				{
					return v[0];
				}
				char[] inArray = (char[])v[0].ToObject();
				int offset = (int)v[1];
				int length = (int)v[2];
				return Variant.FromObject(Convert.FromBase64CharArray(inArray, offset, length));
			}

			/// <summary>
			/// The target type must arrive as a System.Type inside v1, otherwise the cast throws
			/// InvalidCastException. The value must implement IConvertible unless it already has
			/// the target type.
			/// </summary>
			public static Variant ChangeType(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				if (v1.Type == VariantType.Error)
				{
					return v1;
				}
				return Variant.FromObject(Convert.ChangeType(v0.ToObject(), (Type)v1.ToObject()));
			}

			/// <summary>
			/// Reads the value, the target Type and the format provider by position. No argument is
			/// tested for Error before the conversion, so each one goes through ToObject as it is.
			/// </summary>
			public static Variant ChangeType(Variant[] v)
			{
				if (v.Length < 3)
				{
					throw new ArgumentException("Wrong arguments count");
				}
				object value = v[0].ToObject();
				Type conversionType = (Type)v[1].ToObject();
				IFormatProvider provider = (IFormatProvider)v[2].ToObject();
				return Variant.FromObject(Convert.ChangeType(value, conversionType, provider));
			}

			/// <summary>
			/// Integer inputs must lie in 0..65535 or Convert throws OverflowException, e.g. 65
			/// gives 'A'. A String must be exactly one character long. The Boolean, floating,
			/// Decimal and DateTime overloads always throw InvalidCastException.
			/// </summary>
			public static Variant ToChar(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Error:
					return v0;
				case VariantType.Object:
					return new Variant(Convert.ToChar((object)v0.ToObject()));
				case VariantType.Boolean:
					return new Variant(Convert.ToChar((bool)v0));
				case VariantType.Int32:
					return new Variant(Convert.ToChar((int)v0));
				case VariantType.Int64:
					return new Variant(Convert.ToChar((long)v0));
				case VariantType.UInt64:
					return new Variant(Convert.ToChar((ulong)v0));
				case VariantType.String:
					return new Variant(Convert.ToChar((string)v0));
				case VariantType.Single:
					return new Variant(Convert.ToChar((float)(float)v0));
				case VariantType.Double:
					return new Variant(Convert.ToChar((double)(double)v0));
				case VariantType.Decimal:
					return new Variant(Convert.ToChar((decimal)v0));
				case VariantType.DateTime:
					return new Variant(Convert.ToChar((DateTime)v0));
				default:
					return new Variant(Convert.ToChar((object)v0.ToObject()));
				}
			}

			/// <summary>
			/// The sbyte result is widened back to int, so the output is an Int32 Variant while
			/// Convert still enforces -128..127. Floating inputs are rounded to even first, e.g.
			/// 2.5 gives 2, and 127.6 rounds to 128 and throws OverflowException.
			/// </summary>
			public static Variant ToSByte(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Object:
					return new Variant((int)Convert.ToSByte((object)v0.ToObject()));
				case VariantType.Error:
					return v0;
				case VariantType.Boolean:
					return new Variant((int)Convert.ToSByte((bool)v0));
				case VariantType.Int32:
					return new Variant((int)Convert.ToSByte((int)v0));
				case VariantType.Int64:
					return new Variant((int)Convert.ToSByte((long)v0));
				case VariantType.UInt64:
					return new Variant((int)Convert.ToSByte((ulong)v0));
				case VariantType.Single:
					return new Variant((int)Convert.ToSByte((float)(float)v0));
				case VariantType.Double:
					return new Variant((int)Convert.ToSByte((double)(double)v0));
				case VariantType.Decimal:
					return new Variant((int)Convert.ToSByte((decimal)v0));
				case VariantType.String:
					return new Variant((int)Convert.ToSByte((string)v0));
				case VariantType.DateTime:
					return new Variant((int)Convert.ToSByte((DateTime)v0));
				default:
					return new Variant((int)Convert.ToSByte((object)v0.ToObject()));
				}
			}

			/// <summary>
			/// Parses a string in base 2, 8, 10 or 16. In non-decimal bases the digits are read as
			/// a two's-complement byte, so "ff" in base 16 gives -1.
			/// </summary>
			public static Variant ToSByte(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.Error || v1.Type == VariantType.Error)
				{
					Variant result = ((v0.Type != VariantType.Error) ? v1 : v0);
					return result;
				}
				return new Variant((int)Convert.ToSByte((string)v0, (int)v1));
			}

			/// <summary>
			/// Works the same way as ToSByte but with the range 0..255, e.g. 255 gives 255 while
			/// 256 or -1 throws OverflowException. The result is again an Int32 Variant.
			/// </summary>
			public static Variant ToByte(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Object:
					return new Variant((int)Convert.ToByte((object)v0.ToObject()));
				case VariantType.Error:
					return v0;
				case VariantType.Boolean:
					return new Variant((int)Convert.ToByte((bool)v0));
				case VariantType.Int32:
					return new Variant((int)Convert.ToByte((int)v0));
				case VariantType.Int64:
					return new Variant((int)Convert.ToByte((long)v0));
				case VariantType.UInt64:
					return new Variant((int)Convert.ToByte((ulong)v0));
				case VariantType.Single:
					return new Variant((int)Convert.ToByte((float)(float)v0));
				case VariantType.Double:
					return new Variant((int)Convert.ToByte((double)(double)v0));
				case VariantType.Decimal:
					return new Variant((int)Convert.ToByte((decimal)v0));
				case VariantType.String:
					return new Variant((int)Convert.ToByte((string)v0));
				case VariantType.DateTime:
					return new Variant((int)Convert.ToByte((DateTime)v0));
				default:
					return new Variant((int)Convert.ToByte((object)v0.ToObject()));
				}
			}

			/// <summary>
			/// Error precedence matches ToSByte: an error in v0 is returned before an error in v1.
			/// Parsing "ff" in base 16 gives 255.
			/// </summary>
			public static Variant ToByte(Variant v0, Variant v1)
			{
				return (v0.Type != VariantType.Error && v1.Type != VariantType.Error) ? new Variant((int)Convert.ToByte((string)v0, (int)v1)) : ((v0.Type == VariantType.Error) ? v0 : v1);
			}

			/// <summary>
			/// Enforces -32768..32767 and widens the short back to int, e.g. 40000 throws
			/// OverflowException and "-5" gives -5. Floating inputs are rounded to even before the
			/// range check.
			/// </summary>
			public static Variant ToInt16(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Object:
					return new Variant((int)Convert.ToInt16((object)v0.ToObject()));
				case VariantType.Error:
					return v0;
				case VariantType.Boolean:
					return new Variant((int)Convert.ToInt16((bool)v0));
				case VariantType.Int32:
					return new Variant((int)Convert.ToInt16((int)v0));
				case VariantType.Int64:
					return new Variant((int)Convert.ToInt16((long)v0));
				case VariantType.UInt64:
					return new Variant((int)Convert.ToInt16((ulong)v0));
				case VariantType.Single:
					return new Variant((int)Convert.ToInt16((float)(float)v0));
				case VariantType.Double:
					return new Variant((int)Convert.ToInt16((double)(double)v0));
				case VariantType.Decimal:
					return new Variant((int)Convert.ToInt16((decimal)v0));
				case VariantType.String:
					return new Variant((int)Convert.ToInt16((string)v0));
				case VariantType.DateTime:
					return new Variant((int)Convert.ToInt16((DateTime)v0));
				default:
					return new Variant((int)Convert.ToInt16((object)v0.ToObject()));
				}
			}
		}
	}
}
