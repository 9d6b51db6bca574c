/*
 * Returns the larger of two numeric Variants, keeping a numeric result type rather than always
 * converting to double. Max dispatches on the type of the first operand and then on the type of
 * the second. It covers six types: Double, Int32, Int64, UInt64, Single and Decimal. Each pair
 * goes to the Math.Max overload that C# overload resolution picks for the two raw values, and the
 * result is wrapped in a new Variant. Mixes of a signed integer and UInt64 are sent to
 * MaxSignedUnsigned, and any other type yields CreateConversionError("Math.Max").
 */
using System;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked;
namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static partial class BuiltInFunctions
    {
        private static partial class MathFunctions
        {
            /// <summary>
            /// The result type is the static return type of the chosen Math.Max overload, so it is
            /// the same for a pair of types in either order (Int32 with Int64 gives long both ways,
            /// for example). Float and double comparisons follow Math.Max, so a NaN operand yields
            /// NaN.
            /// </summary>
            public static Variant Max(Variant v0, Variant v1)
            {
                Variant res;
                switch (v0.Type)
                {
                    case VariantType.Double:
                        // With a double first operand, every integer type and float widens
                        // implicitly to double. A ulong or long above 2^53 can round, so a UInt64
                        // of 2^53+1 compares as 2^53.
                        switch (v1.Type)
                        {
                            case VariantType.Int32:
                                res = new Variant(Math.Max(v0.GetDoubleUnchecked(), v1.GetInt32Unchecked()));
                                break;
                            case VariantType.Int64:
                                res = new Variant(Math.Max(v0.GetDoubleUnchecked(), v1.GetInt64Unchecked()));
                                break;
                            case VariantType.UInt64:
                                res = new Variant(Math.Max(v0.GetDoubleUnchecked(), v1.GetUInt64Unchecked()));
                                break;
                            case VariantType.Single:
                                res = new Variant(Math.Max(v0.GetDoubleUnchecked(), v1.GetFloatUnchecked()));
                                break;
                            case VariantType.Double:
                                res = new Variant(Math.Max(v0.GetDoubleUnchecked(), v1.GetDoubleUnchecked()));
                                break;
                            case VariantType.Decimal:
                                // No implicit conversion joins double and decimal, so the double
                                // is cast to decimal. That cast throws OverflowException for NaN,
                                // infinities or magnitudes beyond decimal's range, so this case
                                // can raise an exception instead of returning a conversion error.
                                // The Decimal–Double case at the end of the method casts in the
                                // same way.
                                res = new Variant(Math.Max((decimal)v0.GetDoubleUnchecked(), v1.GetDecimalUnchecked()));
                                break;
                            default:
                                // A second operand of any type other than the six handled ones
                                // reaches here, and the same holds in each inner switch below.
                                res = CreateConversionError("Math.Max");
                                break;
                        }
                        break;
                    case VariantType.Int32:
                        switch (v1.Type)
                        {
                            case VariantType.Int32:
                                res = new Variant(Math.Max(v0.GetInt32Unchecked(), v1.GetInt32Unchecked()));
                                break;
                            case VariantType.Int64:
                                res = new Variant(Math.Max(v0.GetInt32Unchecked(), v1.GetInt64Unchecked()));
                                break;
                            case VariantType.UInt64:
                                // int and ulong have no common implicit type, so the long overload
                                // is used unless the ulong is above long.MaxValue.
                                res = MaxSignedUnsigned(v0.GetInt32Unchecked(), v1.GetUInt64Unchecked());
                                break;
                            case VariantType.Single:
                                // int widens to float here, so the result is a float Variant that
                                // can lose precision. For example, Max(Int32 16777217, Single 1f)
                                // gives 16777216f, because 2^24+1 cannot be represented in float.
                                // The Int64 and UInt64 cases paired with Single work the same way.
                                res = new Variant(Math.Max(v0.GetInt32Unchecked(), v1.GetFloatUnchecked()));
                                break;
                            case VariantType.Double:
                                res = new Variant(Math.Max(v0.GetInt32Unchecked(), v1.GetDoubleUnchecked()));
                                break;
                            case VariantType.Decimal:
                                // int converts exactly to decimal, so integer–decimal pairs never
                                // round.
                                res = new Variant(Math.Max(v0.GetInt32Unchecked(), v1.GetDecimalUnchecked()));
                                break;
                            default:
                                res = CreateConversionError("Math.Max");
                                break;
                        }
                        break;
                    case VariantType.Int64:
                        switch (v1.Type)
                        {
                            case VariantType.Int32:
                                res = new Variant(Math.Max(v0.GetInt64Unchecked(), v1.GetInt32Unchecked()));
                                break;
                            case VariantType.Int64:
                                res = new Variant(Math.Max(v0.GetInt64Unchecked(), v1.GetInt64Unchecked()));
                                break;
                            case VariantType.UInt64:
                                // long and ulong also have no common implicit type.
                                res = MaxSignedUnsigned(v0.GetInt64Unchecked(), v1.GetUInt64Unchecked());
                                break;
                            case VariantType.Single:
                                res = new Variant(Math.Max(v0.GetInt64Unchecked(), v1.GetFloatUnchecked()));
                                break;
                            case VariantType.Double:
                                res = new Variant(Math.Max(v0.GetInt64Unchecked(), v1.GetDoubleUnchecked()));
                                break;
                            case VariantType.Decimal:
                                res = new Variant(Math.Max(v0.GetInt64Unchecked(), v1.GetDecimalUnchecked()));
                                break;
                            default:
                                res = CreateConversionError("Math.Max");
                                break;
                        }
                        break;
                    case VariantType.UInt64:
                        switch (v1.Type)
                        {
                            case VariantType.Int32:
                                // MaxSignedUnsigned takes the signed value first, so the operands
                                // are swapped here. Max is symmetric, so the order does not change
                                // the result.
                                res = MaxSignedUnsigned(v1.GetInt32Unchecked(), v0.GetUInt64Unchecked());
                                break;
                            case VariantType.Int64:
                                res = MaxSignedUnsigned(v1.GetInt64Unchecked(), v0.GetUInt64Unchecked());
                                break;
                            case VariantType.UInt64:
                                // Both operands are ulong, so the result stays unsigned and values
                                // above long.MaxValue keep their full range.
                                res = new Variant(Math.Max(v0.GetUInt64Unchecked(), v1.GetUInt64Unchecked()));
                                break;
                            case VariantType.Single:
                                res = new Variant(Math.Max(v0.GetUInt64Unchecked(), v1.GetFloatUnchecked()));
                                break;
                            case VariantType.Double:
                                res = new Variant(Math.Max(v0.GetUInt64Unchecked(), v1.GetDoubleUnchecked()));
                                break;
                            case VariantType.Decimal:
                                res = new Variant(Math.Max(v0.GetUInt64Unchecked(), v1.GetDecimalUnchecked()));
                                break;
                            default:
                                res = CreateConversionError("Math.Max");
                                break;
                        }
                        break;
                    case VariantType.Single:
                        switch (v1.Type)
                        {
                            case VariantType.Int32:
                                res = new Variant(Math.Max(v0.GetFloatUnchecked(), v1.GetInt32Unchecked()));
                                break;
                            case VariantType.Int64:
                                res = new Variant(Math.Max(v0.GetFloatUnchecked(), v1.GetInt64Unchecked()));
                                break;
                            case VariantType.UInt64:
                                res = new Variant(Math.Max(v0.GetFloatUnchecked(), v1.GetUInt64Unchecked()));
                                break;
                            case VariantType.Single:
                                res = new Variant(Math.Max(v0.GetFloatUnchecked(), v1.GetFloatUnchecked()));
                                break;
                            case VariantType.Double:
                                res = new Variant(Math.Max(v0.GetFloatUnchecked(), v1.GetDoubleUnchecked()));
                                break;
                            case VariantType.Decimal:
                                // This cast to decimal has the same throwing cases as the double
                                // cast above, for NaN, infinities and values beyond decimal's
                                // range.
                                res = new Variant(Math.Max((decimal)v0.GetFloatUnchecked(), v1.GetDecimalUnchecked()));
                                break;
                            default:
                                res = CreateConversionError("Math.Max");
                                break;
                        }
                        break;
                    case VariantType.Decimal:
                        switch (v1.Type)
                        {
                            case VariantType.Int32:
                                res = new Variant(Math.Max(v0.GetDecimalUnchecked(), v1.GetInt32Unchecked()));
                                break;
                            case VariantType.Int64:
                                res = new Variant(Math.Max(v0.GetDecimalUnchecked(), v1.GetInt64Unchecked()));
                                break;
                            case VariantType.UInt64:
                                // Every ulong fits in decimal exactly, so this comparison cannot
                                // round.
                                res = new Variant(Math.Max(v0.GetDecimalUnchecked(), v1.GetUInt64Unchecked()));
                                break;
                            case VariantType.Single:
                                res = new Variant(Math.Max(v0.GetDecimalUnchecked(), (decimal)v1.GetFloatUnchecked()));
                                break;
                            case VariantType.Double:
                                // Only the double side is cast. A decimal operand is never turned
                                // into a double, so decimal precision is kept.
                                res = new Variant(Math.Max(v0.GetDecimalUnchecked(), (decimal)v1.GetDoubleUnchecked()));
                                break;
                            case VariantType.Decimal:
                                res = new Variant(Math.Max(v0.GetDecimalUnchecked(), v1.GetDecimalUnchecked()));
                                break;
                            default:
                                res = CreateConversionError("Math.Max");
                                break;
                        }
                        break;
                    default:
                        // If the first operand is not one of the six numeric types, the second
                        // operand's type is never examined.
                        res = CreateConversionError("Math.Max");
                        break;
                }
                return res;
            }

            /// <summary>
            /// Returns the larger of a signed and an unsigned 64-bit value. Int32 callers widen
            /// implicitly to long, so the result is never int. If b exceeds long.MaxValue, it is
            /// larger than every long, so b is returned as a ulong Variant. Otherwise b fits in
            /// long, and the larger value is returned as a long Variant. For example, a = -5 and b
            /// = 3 give the long 3, while a = -5 and b = 2^63 give the ulong 2^63. The result type
            /// therefore depends on the value, not just on the operand types.
            /// </summary>
            private static Variant MaxSignedUnsigned(long a, ulong b)
            {
                return b > (ulong)long.MaxValue ? new Variant(b) : new Variant(Math.Max(a, (long)b));
            }
        }
    }
}
