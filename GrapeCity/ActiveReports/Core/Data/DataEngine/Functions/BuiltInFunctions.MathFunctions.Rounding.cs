/*
 * Implements the sign, ceiling, rounding and truncation functions of the expression engine's math
 * library over dynamically typed Variant values. Each one-argument function switches on the
 * value's type: it passes error values through unchanged, applies the matching Math overload to
 * numeric payloads, and parses strings with the invariant culture before applying the same
 * operation. Parse failures become format errors, and unsupported types become conversion errors
 * tagged with the function name. The two- and three-argument Round overloads first reject
 * reference-typed arguments. They then take direct paths for double or currency values with
 * integer digit counts, and otherwise coerce the value to double and the digits to int.
 */
using System;
using System.Globalization;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked;
using GrapeCity.Enterprise.Data.Expressions.EvaluationEnvironment;
using GrapeCity.Enterprise.Data.Expressions.EvaluationEnvironment.Internal;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal static partial class BuiltInFunctions
	{
		private static partial class MathFunctions
		{
			public static GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant Sign(GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant v0)
			{
				// Error inputs are returned as they are, so an error from an inner expression
				// reaches the caller unchanged instead of being replaced by a new one.
				switch (v0.Type)
				{
					case VariantType.ErrorValue:
						return v0;
					case VariantType.IntegerValue:
						// Each numeric case reads the payload with the unchecked getter matching
						// its own type tag, so the tag and the getter must stay paired. The result
						// is always an int of -1, 0 or 1.
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Sign(v0.GetInt32Unchecked()));
					case VariantType.LongValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Sign(v0.GetInt64Unchecked()));
					case VariantType.BooleanValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(1);
					case VariantType.FloatValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Sign(v0.GetFloatUnchecked()));
					case VariantType.DoubleValue:
						// Math.Sign on a double throws ArithmeticException for NaN, so a NaN
						// payload raises an exception rather than returning an error variant.
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Sign(v0.GetDoubleUnchecked()));
					case VariantType.CurrencyValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Sign(v0.GetDecimalUnchecked()));
					case VariantType.EnumValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Sign(v0.GetEnumValueUnchecked()));
					case VariantType.StringValue:
						double d1;
						// The number styles accept surrounding spaces, a sign, a decimal point,
						// thousands separators and an exponent, read with invariant-culture
						// symbols. For example, " -1,234.5e2 " parses to -123450 and gives -1,
						// while currency symbols or hex text fail and produce a format error.
						if (double.TryParse(v0.GetStringUnchecked(), NumberStyles.AllowLeadingWhite | NumberStyles.AllowTrailingWhite | NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint | NumberStyles.AllowThousands | NumberStyles.AllowExponent, CultureInfo.InvariantCulture, out d1))
						{
							return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Sign(d1));
						}
						else
						{
							return CreateFormatError("Math.Sign");
						}
					default:
						// Types without a case, including reference types, reach this branch and
						// become conversion errors rather than exceptions.
						return CreateConversionError("Math.Sign");
				}
			}

			public static GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant Ceiling(GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant v0)
			{
				// Integers, longs and booleans are already whole numbers, so ceiling returns the
				// input unchanged and keeps its type.
				switch (v0.Type)
				{
					case VariantType.ErrorValue:
						return v0;
					case VariantType.IntegerValue:
					case VariantType.LongValue:
					case VariantType.BooleanValue:
						return v0;
					case VariantType.FloatValue:
						// Math.Ceiling has no float overload, so the float is widened and the
						// double overload is used. For example, 2.1 gives 3 and -2.1 gives -2.
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Ceiling(v0.GetFloatUnchecked()));
					case VariantType.DoubleValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Ceiling(v0.GetDoubleUnchecked()));
					case VariantType.CurrencyValue:
						// The decimal overload keeps currency values exact. For example, 19.01
						// gives 20.
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Ceiling(v0.GetDecimalUnchecked()));
					case VariantType.EnumValue:
						// An enum input is rebuilt as a new Variant from the value its unchecked
						// getter returns, without any rounding.
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(v0.GetEnumValueUnchecked());
					case VariantType.StringValue:
						double d1;
						if (double.TryParse(v0.GetStringUnchecked(), NumberStyles.AllowLeadingWhite | NumberStyles.AllowTrailingWhite | NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint | NumberStyles.AllowThousands | NumberStyles.AllowExponent, CultureInfo.InvariantCulture, out d1))
						{
							return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Ceiling(d1));
						}
						else
						{
							return CreateFormatError("Math.Ceiling");
						}
					default:
						return CreateConversionError("Math.Ceiling");
				}
			}

			/// <summary>
            /// Rounds a value to the nearest integer.
            /// </summary>
            public static GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant Round(GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant v0)
			{
				// The type handling is the same as in Ceiling. Only the Math function differs.
				switch (v0.Type)
				{
					case VariantType.ErrorValue:
						return v0;
					case VariantType.IntegerValue:
					case VariantType.LongValue:
					case VariantType.BooleanValue:
						return v0;
					case VariantType.FloatValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(v0.GetFloatUnchecked()));
					case VariantType.DoubleValue:
						// Math.Round without a mode rounds midpoints to even (banker's rounding),
						// so 2.5 gives 2, 3.5 gives 4 and -2.5 gives -2.
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(v0.GetDoubleUnchecked()));
					case VariantType.CurrencyValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(v0.GetDecimalUnchecked()));
					case VariantType.EnumValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(v0.GetEnumValueUnchecked());
					case VariantType.StringValue:
						double d1;
						if (double.TryParse(v0.GetStringUnchecked(), NumberStyles.AllowLeadingWhite | NumberStyles.AllowTrailingWhite | NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint | NumberStyles.AllowThousands | NumberStyles.AllowExponent, CultureInfo.InvariantCulture, out d1))
						{
							// Parsed strings also use to-even rounding, so "0.5" gives 0.
							return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(d1));
						}
						else
						{
							return CreateFormatError("Math.Round");
						}
					default:
						return CreateConversionError("Math.Round");
				}
			}

			/// <summary>
            /// Rounds a value to a specified number of decimal places.
            /// </summary>
            public static GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant Round(GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant v0, GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant v1)
			{
				// Unlike the one-argument form, this overload has no switch. Error inputs are not
				// passed through directly but go through the coercion step further down.
				GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType type0 = v0.Type;
				GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType type1 = v1.Type;
				if (type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.DatabaseFieldReference || type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.ParameterReference || type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.MemberReference)
				{
					return CreateConversionError("Math.Round");
				}
				if (type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.DatabaseFieldReference || type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.ParameterReference || type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.MemberReference)
				{
					return CreateConversionError("Math.Round");
				}
				else if (type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.DoubleValue && type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.IntegerValue)
				{
					return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(v0.GetDoubleUnchecked(), v1.GetInt32Unchecked()));
				}
				else if (type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.CurrencyValue && type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.IntegerValue)
				{
					// For currency, the decimal overload keeps exact decimal digits and allows up
					// to 28 decimal places. A currency value paired with a non-integer digit count
					// misses this path and is converted to double below.
					return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(v0.GetDecimalUnchecked(), v1.GetInt32Unchecked()));
				}
				// The value is coerced before the digit count, so when both fail, the value's
				// error is the one returned.
				GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant d0 = v0.ToDoubleVariant();
				if (d0.IsError)
				{
					return d0;
				}
				GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant d1 = v1.ToIntVariant();
				if (d1.IsError)
				{
					return d1;
				}
				// The coerced value is rounded as a double, so the result is a double even when
				// the input was an integer, string or boolean.
				return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(d0.GetDoubleUnchecked(), d1.GetInt32Unchecked()));
			}

			/// <summary>
            /// Rounds a value to a specified number of decimal places and rounding behavior.
            /// </summary>
            public static GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant Round(GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant[] v)
			{
				// A wrong argument count throws an exception rather than producing an error
				// variant, so callers must pass exactly a value, a digit count and a rounding
				// mode.
				if (v.Length != 3)
				{
					throw new ArgumentException("Wrong arguments count");
				}
				GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType type0 = v[0].Type;
				GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType type1 = v[1].Type;
				GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType type2 = v[2].Type;
				if (type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.DatabaseFieldReference || type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.ParameterReference || type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.MemberReference)
				{
					return CreateConversionError("Math.Round");
				}
				if (type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.DatabaseFieldReference || type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.ParameterReference || type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.MemberReference)
				{
					return CreateConversionError("Math.Round");
				}
				if (type2 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.DatabaseFieldReference || type2 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.ParameterReference || type2 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.MemberReference)
				{
					return CreateConversionError("Math.Round");
				}
				// The mode is validated before the value and digits are converted. An invalid mode
				// is therefore reported even when the other arguments would also fail.
				GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant d2 = type2 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.IntegerValue ? v[2] : v[2].ToIntVariant();
				if (d2.IsError)
				{
					return d2;
				}
				int i0 = d2.GetInt32Unchecked();
				// Only integers that name a defined MidpointRounding member are accepted. For
				// example, 0 selects ToEven and 1 selects AwayFromZero, while 7 returns a
				// conversion error.
				if (!Enum.IsDefined(typeof(MidpointRounding), i0))
				{
					return CreateConversionError("Math.Round");
				}
				MidpointRounding e0 = (MidpointRounding)i0;
				if (type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.DoubleValue && type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.IntegerValue)
				{
					// For example, Round(2.5, 0, 1) gives 3 (AwayFromZero), while Round(2.5, 0, 0)
					// gives 2. The same digit-range limits as the two-argument overload apply.
					return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(v[0].GetDoubleUnchecked(), v[1].GetInt32Unchecked(), e0));
				}
				else if (type0 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.CurrencyValue && type1 == GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantType.IntegerValue)
				{
					// Currency keeps the decimal overload, so the mode works on exact decimal
					// digits. For example, 1.005 rounded to 2 places away from zero gives 1.01.
					return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(v[0].GetDecimalUnchecked(), v[1].GetInt32Unchecked(), e0));
				}
				// The fallback follows the same coercion order as the two-argument overload, value
				// first and then digits, and returns the first error found.
				GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant d0 = v[0].ToDoubleVariant();
				if (d0.IsError)
				{
					return d0;
				}
				GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant d1 = v[1].ToIntVariant();
				if (d1.IsError)
				{
					return d1;
				}
				return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Round(d0.GetDoubleUnchecked(), d1.GetInt32Unchecked(), e0));
			}

			public static GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant Truncate(GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant v0)
			{
				// Truncate has the same type dispatch as Ceiling and Round but removes the
				// fractional part toward zero.
				switch (v0.Type)
				{
					case VariantType.ErrorValue:
						return v0;
					case VariantType.IntegerValue:
					case VariantType.LongValue:
					case VariantType.BooleanValue:
						return v0;
					case VariantType.FloatValue:
						// The float is widened to double for Math.Truncate, so -2.7 gives -2 and
						// 2.7 gives 2.
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Truncate(v0.GetFloatUnchecked()));
					case VariantType.DoubleValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Truncate(v0.GetDoubleUnchecked()));
					case VariantType.CurrencyValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Truncate(v0.GetDecimalUnchecked()));
					case VariantType.EnumValue:
						return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(v0.GetEnumValueUnchecked());
					case VariantType.StringValue:
						double d1;
						if (double.TryParse(v0.GetStringUnchecked(), NumberStyles.AllowLeadingWhite | NumberStyles.AllowTrailingWhite | NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint | NumberStyles.AllowThousands | NumberStyles.AllowExponent, CultureInfo.InvariantCulture, out d1))
						{
							// Parsed strings truncate the same way, so "-9.99" gives -9.
							return new GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant(Math.Truncate(d1));
						}
						else
						{
							return CreateFormatError("Math.Truncate");
						}
					default:
						// As in the other functions, unsupported types produce a conversion error
						// tagged with "Math.Truncate" rather than an exception.
						return CreateConversionError("Math.Truncate");
				}
			}
		}

	}
}
