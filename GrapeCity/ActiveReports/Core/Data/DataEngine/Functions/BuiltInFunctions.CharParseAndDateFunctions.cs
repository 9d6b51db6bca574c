/*
 * Implements expression built-ins that convert, parse and test values held in Variant, plus date
 * and time functions. Each function except the argument-free clock readers and the Serial
 * functions checks for an Error variant and returns it unchanged, so an error from earlier in an
 * expression is not overwritten. With two arguments, the first argument's error wins. Conversions
 * and parses call System.Convert and the framework Parse methods, so malformed or out-of-range
 * input surfaces as the framework's exception rather than as an Error variant. The date-part
 * functions share ApplyDatePart, which converts the argument to a DateTime variant before reading
 * one field.
 */
using System;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;
using GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal static partial class BuiltInFunctions
	{
		private static partial class ConversionFunctions2
		{
			/// <summary>
			/// Parses the string in v0 in the base given by v1, which Convert.ToInt16 accepts only
			/// as 2, 8, 10 or 16; for example "7FFF" with base 16 gives 32767. The short is widened
			/// to int before wrapping.
			/// </summary>
			public static Variant ToInt16(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				if (v1.Type == VariantType.Error)
				{
					return v1;
				}
				return new Variant((int)Convert.ToInt16((string)v0, (int)v1));
			}

			/// <summary>
			/// Picks the Convert.ToUInt16 overload by the variant's stored type, so each kind
			/// converts from its native value. Values outside 0 to 65535, such as -1, make Convert
			/// throw OverflowException. The result is widened to int, which holds every ushort.
			/// </summary>
			public static Variant ToUInt16(Variant v0)
			{
				switch (v0.Type)
				{
					case VariantType.Error: return v0;
					case VariantType.Object: return new Variant((int)Convert.ToUInt16(v0.ToObject()));
					case VariantType.Boolean: return new Variant((int)Convert.ToUInt16((bool)v0));
					case VariantType.Int: return new Variant((int)Convert.ToUInt16((int)v0));
					case VariantType.Long: return new Variant((int)Convert.ToUInt16((long)v0));
					case VariantType.ULong: return new Variant((int)Convert.ToUInt16((ulong)v0));
					case VariantType.Single: return new Variant((int)Convert.ToUInt16((float)v0));
					case VariantType.Double: return new Variant((int)Convert.ToUInt16((double)v0));
					case VariantType.Decimal: return new Variant((int)Convert.ToUInt16((decimal)v0));
					case VariantType.String: return new Variant((int)Convert.ToUInt16((string)v0));
					case VariantType.DateTime: return new Variant((int)Convert.ToUInt16((DateTime)v0));
					// Types not listed take the same boxed-object route as Object.
					default: return new Variant((int)Convert.ToUInt16(v0.ToObject()));
				}
			}

			/// <summary>
			/// Same base rule as the two-argument ToInt16: "FFFF" with base 16 gives 65535, stored
			/// as int.
			/// </summary>
			public static Variant ToUInt16(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				if (v1.Type == VariantType.Error)
				{
					return v1;
				}
				return new Variant((int)Convert.ToUInt16((string)v0, (int)v1));
			}

			/// <summary>
			/// Mirrors ToUInt16 but widens to long, since uint values up to 4294967295 exceed int's
			/// range.
			/// </summary>
			public static Variant ToUInt32(Variant v0)
			{
				switch (v0.Type)
				{
					case VariantType.Error: return v0;
					case VariantType.Object: return new Variant((long)Convert.ToUInt32(v0.ToObject()));
					case VariantType.Boolean: return new Variant((long)Convert.ToUInt32((bool)v0));
					case VariantType.Int: return new Variant((long)Convert.ToUInt32((int)v0));
					case VariantType.Long: return new Variant((long)Convert.ToUInt32((long)v0));
					case VariantType.ULong: return new Variant((long)Convert.ToUInt32((ulong)v0));
					case VariantType.Single: return new Variant((long)Convert.ToUInt32((float)v0));
					case VariantType.Double: return new Variant((long)Convert.ToUInt32((double)v0));
					case VariantType.Decimal: return new Variant((long)Convert.ToUInt32((decimal)v0));
					case VariantType.String: return new Variant((long)Convert.ToUInt32((string)v0));
					case VariantType.DateTime: return new Variant((long)Convert.ToUInt32((DateTime)v0));
					default: return new Variant((long)Convert.ToUInt32(v0.ToObject()));
				}
			}

			/// <summary>
			/// Base-aware parse: "FFFFFFFF" in base 16 yields 4294967295, held as long.
			/// </summary>
			public static Variant ToUInt32(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				if (v1.Type == VariantType.Error)
				{
					return v1;
				}
				return new Variant((long)Convert.ToUInt32((string)v0, (int)v1));
			}

			/// <summary>
			/// Wrappers over char and primitive-type static methods. Each passes an Error variant
			/// through and otherwise casts the argument to string first.
			/// </summary>
			public static class StaticMethods
			{
				public static Variant CharToUpper(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						// char.Parse needs a string of exactly one character: "a" becomes 'A',
						// while "ab" or "" throws FormatException and a null string throws
						// ArgumentNullException.
						return new Variant(char.ToUpper(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharToLower(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.ToLower(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharIsWhiteSpace(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.IsWhiteSpace(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharIsUpper(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.IsUpper(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharIsLower(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.IsLower(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharIsLetter(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.IsLetter(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharIsPunctuation(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.IsPunctuation(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharIsDigit(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.IsDigit(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharIsSeparator(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.IsSeparator(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharIsSurrogate(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						// Tests a single UTF-16 unit, so it is true only for a lone half of a
						// surrogate pair; a whole pair is two chars and fails char.Parse.
						return new Variant(char.IsSurrogate(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant CharIsSymbol(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.IsSymbol(char.Parse((string)v0)));
					}
					return v0;
				}

				public static Variant BooleanParse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						// bool.Parse accepts "True" or "False" in any letter case, with
						// surrounding whitespace; anything else throws FormatException.
						return new Variant(bool.Parse((string)v0));
					}
					return v0;
				}

				public static Variant CharParse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(char.Parse((string)v0));
					}
					return v0;
				}

				public static Variant DateTimeParse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						// DateTime.Parse follows the current culture, so the same text can give
						// different dates under different culture settings.
						return new Variant(DateTime.Parse((string)v0));
					}
					return v0;
				}

				public static Variant DecimalParse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(decimal.Parse((string)v0));
					}
					return v0;
				}

				public static Variant SingleParse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(float.Parse((string)v0));
					}
					return v0;
				}

				public static Variant DoubleParse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(double.Parse((string)v0));
					}
					return v0;
				}

				public static Variant Int16Parse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						// Parsed as short, so values beyond -32768 to 32767 throw
						// OverflowException; the result is then widened to int.
						return new Variant((int)short.Parse((string)v0));
					}
					return v0;
				}

				public static Variant Int32Parse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(int.Parse((string)v0));
					}
					return v0;
				}

				public static Variant Int64Parse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						return new Variant(long.Parse((string)v0));
					}
					return v0;
				}

				public static Variant UInt16Parse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						// The ushort is widened to int, matching ToUInt16.
						return new Variant((int)ushort.Parse((string)v0));
					}
					return v0;
				}

				public static Variant UInt32Parse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						// The uint is widened to long, matching ToUInt32.
						return new Variant((long)uint.Parse((string)v0));
					}
					return v0;
				}

				public static Variant UInt64Parse(Variant v0)
				{
					if (v0.Type != VariantType.Error)
					{
						// Unlike the other unsigned parses, the ulong is wrapped without widening.
						return new Variant(ulong.Parse((string)v0));
					}
					return v0;
				}
			}
		}

		private static partial class DateFunctions
		{
			private static Variant ApplyDatePart(Variant value,Func<DateTime,int> datePart)
			{
				// Conversion runs first so strings and other convertible values can supply a date.
				// A failed conversion yields an Error variant, which is returned as is.
				Variant converted = value.ToDateTimeVariant();
				Variant date;
				Variant result;

				if (converted.IsError)
				{
					result = converted;
				}
				else
				{
					date = converted;
					// datePart is one of the DateAndTime accessors passed by Day, Hour, Minute,
					// Month or Second. Its int result is wrapped in a new Variant.
					result = new Variant(datePart((DateTime)date));
				}

				return result;
			}

			public static Variant DateSerial(Variant[] v)
			{
				// Fewer than three arguments throws here instead of returning an Error variant as
				// TimeSerial does. Arguments beyond the third are ignored.
				if (v.Length < 3)
				{
					throw new ArgumentException("Wrong arguments count");
				} 

				// The int casts go through Variant's own conversion; argument types and Error
				// variants are not checked before the cast.
				int year = (int)v[0];
				int month = (int)v[1];
				int day = (int)v[2];

				return new Variant(DateAndTime.DateSerial(year, month, day));
			}

			public static Variant DateString()
			{
				return new Variant(DateAndTime.DateString);
			}

			public static Variant DateValue(Variant v0)
			{
				switch (v0.Type)
				{
					case VariantType.Error: return v0;
					case VariantType.DateTime: 
					// A DateTime argument falls through to the same string cast before
					// DateAndTime.DateValue. Any other type yields a TypeMismatch error tagged
					// "DateValue".
					case VariantType.String: return new Variant(DateAndTime.DateValue((string)v0));
					default: return Variant.CreateError("String object expected.", ErrorCode.TypeMismatch, "DateValue");
				}
			}

			public static Variant Day(Variant v0)
			{
				return ApplyDatePart(v0,DateAndTime.Day);
			}

			public static Variant Hour(Variant v0)
			{
				return ApplyDatePart(v0,DateAndTime.Hour);
			}

			public static Variant Minute(Variant v0)
			{
				return ApplyDatePart(v0,DateAndTime.Minute);
			}

			public static Variant Month(Variant v0)
			{
				return ApplyDatePart(v0,DateAndTime.Month);
			}

			public static Variant MonthName(Variant v0)
			{
				Variant v = v0.ToIntVariant();
				// The argument is converted to int first, so any value convertible to int can name
				// the month. A failed conversion is returned as the Error. false is passed as the
				// second DateAndTime.MonthName argument.
				return v.IsError ? v : new Variant(DateAndTime.MonthName(v.GetInt32Unchecked(), false));
			}

			public static Variant MonthName(Variant v0, Variant v1)
			{
				if (v0.IsError)
				{
					return v0;
				}
				if (v1.IsError)
				{
					return v1;
				}
				// Unlike the one-argument form, no conversion is tried: both types must already
				// match exactly. Any other combination returns Variant.Null rather than an Error.
				if (v0.Type == VariantType.Int && v1.Type == VariantType.Boolean)
				{
					return new Variant(DateAndTime.MonthName((int)v0, (bool)v1));
				}
				return Variant.Null;
			}

			public static Variant Now()
			{
				return new Variant(DateAndTime.Now);
			}

			public static Variant Second(Variant v0)
			{
				return ApplyDatePart(v0, DateAndTime.Second);
			}

			public static Variant TimeOfDay()
			{
				return new Variant(DateAndTime.TimeOfDay);
			}

			public static Variant Timer()
			{
				return new Variant(DateAndTime.Timer);
			}

			public static Variant TimeSerial(Variant[] v)
			{
				if (v.Length < 3)
				{
					// Returns an InvalidArgument error for fewer than three arguments, whereas
					// DateSerial throws.
					return Variant.CreateError("Wrong arguments count", ErrorCode.InvalidArgument, null);
				}

				int hour = (int)v[0];
				int minute = (int)v[1];
				int second = (int)v[2];

				return new Variant(DateAndTime.TimeSerial(hour, minute, second));
			}

			public static Variant TimeString()
			{
				return new Variant(DateAndTime.TimeString);
			}

			public static Variant TimeValue(Variant v0)
			{
				if (v0.IsError)
				{
					return v0;
				}
				// Only strings are accepted; a DateTime variant gets a TypeMismatch error here,
				// though DateValue accepts one.
				if (v0.Type != VariantType.String)
				{
					return Variant.CreateError("String object expected.", ErrorCode.TypeMismatch, null);
				}
				return new Variant(DateAndTime.TimeValue((string)v0));
			}

			public static Variant Today()
			{
				return new Variant(DateAndTime.Today);
			}

			public static Variant Weekday(Variant date)
			{
				if (date.IsError)
				{
					return date;
				}
				// String arguments rely on the Variant cast to DateTime, and FirstDayOfWeek.Sunday
				// is passed as the week start.
				if (date.Type == VariantType.DateTime || date.Type == VariantType.String)
				{
					return new Variant(DateAndTime.Weekday((DateTime)date, FirstDayOfWeek.Sunday));
				}
				return Variant.CreateError("DateTime object expected.", ErrorCode.TypeMismatch, null);
			}

			public static Variant Weekday(Variant date, Variant firstDayOfWeek)
			{
				if (date.IsError)
				{
					return date;
				}
				if (firstDayOfWeek.IsError)
				{
					return firstDayOfWeek;
				}
				if (date.Type == VariantType.DateTime || date.Type == VariantType.String)
				{
					// The unboxing cast to FirstDayOfWeek needs ToObject to return that enum or
					// its underlying integer type; other boxed types throw InvalidCastException.
					return new Variant(DateAndTime.Weekday((DateTime)date, (FirstDayOfWeek)firstDayOfWeek.ToObject()));
				}
				return Variant.CreateError("DateTime object expected.", ErrorCode.TypeMismatch, null);
			}

			public static Variant WeekdayName(Variant v0)
			{
				if (v0.IsError)
				{
					return v0;
				}
				if (v0.Type != VariantType.Int)
				{
					return Variant.CreateError("Integer object expected.", ErrorCode.TypeMismatch, null);
				}
				// Only an Int variant is accepted, with no conversion. false and
				// FirstDayOfWeek.System are passed to DateAndTime.WeekdayName.
				return new Variant(DateAndTime.WeekdayName((int)v0, false, FirstDayOfWeek.System));
			}

			public static Variant WeekdayName(Variant v0, Variant v1)
			{
				if (v0.IsError)
				{
					return v0;
				}
				if (v1.IsError)
				{
					return v1;
				}
				// Both types must match exactly; otherwise a TypeMismatch error is returned,
				// whereas MonthName's two-argument form returns Null.
				if (v0.Type == VariantType.Int && v1.Type == VariantType.Boolean)
				{
					return new Variant(DateAndTime.WeekdayName((int)v0, (bool)v1, FirstDayOfWeek.System));
				}
				return Variant.CreateError("Invalid argument types.", ErrorCode.TypeMismatch, null);
			}
		}
	}
}
