using System;

using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using static GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked.VariantUncheckedExtensions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
  internal static partial class BuiltInFunctions
  {
    private static partial class MathFunctions
    {
      #region Dataengine internal function

      /// <summary>
      /// The result type is set by which Math.Min overload the operand types select after implicit
      /// conversion. An int with a long gives a long, any integer with a float gives a float, with
      /// a double a double, and with a decimal a decimal. Example: Integer 4 and Double 2.5 call
      /// Math.Min(double, double) and return 2.5.
      /// </summary>
      public static Variant Min(Variant v0, Variant v1)
      {
        switch (v0.Type)
        {
          case VariantType.Integer:
            switch (v1.Type)
            {
              case VariantType.Integer:
                return new Variant(Math.Min(v0.GetInt32Unchecked(), v1.GetInt32Unchecked()));
              case VariantType.Long:
                return new Variant(Math.Min(v0.GetInt32Unchecked(), v1.GetInt64Unchecked()));
              case VariantType.ULong:
                // The int widens to long, and MinSignedUnsigned compares it with the ULong exactly
                // in integer arithmetic.
                return MinSignedUnsigned(v0.GetInt32Unchecked(), v1.GetUInt64Unchecked());
              case VariantType.Single:
                return new Variant(Math.Min(v0.GetInt32Unchecked(), v1.GetFloatUnchecked()));
              case VariantType.Double:
                return new Variant(Math.Min(v0.GetInt32Unchecked(), v1.GetDoubleUnchecked()));
              case VariantType.Decimal:
                return new Variant(Math.Min(v0.GetInt32Unchecked(), v1.GetDecimalUnchecked()));
              default:
                return CreateConversionError("Math.Min");
            }
          case VariantType.Long:
            switch (v1.Type)
            {
              case VariantType.Integer:
                return new Variant(Math.Min(v0.GetInt64Unchecked(), v1.GetInt32Unchecked()));
              case VariantType.Long:
                return new Variant(Math.Min(v0.GetInt64Unchecked(), v1.GetInt64Unchecked()));
              case VariantType.ULong:
                return MinSignedUnsigned(v0.GetInt64Unchecked(), v1.GetUInt64Unchecked());
              case VariantType.Single:
                return new Variant(Math.Min(v0.GetInt64Unchecked(), v1.GetFloatUnchecked()));
              case VariantType.Double:
                return new Variant(Math.Min(v0.GetInt64Unchecked(), v1.GetDoubleUnchecked()));
              case VariantType.Decimal:
                return new Variant(Math.Min(v0.GetInt64Unchecked(), v1.GetDecimalUnchecked()));
              default:
                return CreateConversionError("Math.Min");
            }
          case VariantType.ULong:
            switch (v1.Type)
            {
              case VariantType.Integer:
                // The operands are swapped so the signed value is always the first argument; the
                // minimum does not depend on order.
                return MinSignedUnsigned(v1.GetInt32Unchecked(), v0.GetUInt64Unchecked());
              case VariantType.Long:
                return MinSignedUnsigned(v1.GetInt64Unchecked(), v0.GetUInt64Unchecked());
              case VariantType.ULong:
                return new Variant(Math.Min(v0.GetUInt64Unchecked(), v1.GetUInt64Unchecked()));
              case VariantType.Single:
                // The explicit casts select the floating or decimal overload. A ULong above 2^24
                // cast to float, or above 2^53 cast to double, may round, so the returned minimum
                // can differ slightly from the stored ULong.
                return new Variant(Math.Min((float)v0.GetUInt64Unchecked(), v1.GetFloatUnchecked()));
              case VariantType.Double:
                return new Variant(Math.Min((double)v0.GetUInt64Unchecked(), v1.GetDoubleUnchecked()));
              case VariantType.Decimal:
                return new Variant(Math.Min((decimal)v0.GetUInt64Unchecked(), v1.GetDecimalUnchecked()));
              default:
                return CreateConversionError("Math.Min");
            }
          case VariantType.Single:
            switch (v1.Type)
            {
              case VariantType.Integer:
                return new Variant(Math.Min(v0.GetFloatUnchecked(), v1.GetInt32Unchecked()));
              case VariantType.Long:
                return new Variant(Math.Min(v0.GetFloatUnchecked(), v1.GetInt64Unchecked()));
              case VariantType.ULong:
                // The ulong converts implicitly to float here and can round the same way for large
                // values.
                return new Variant(Math.Min(v0.GetFloatUnchecked(), v1.GetUInt64Unchecked()));
              case VariantType.Single:
                return new Variant(Math.Min(v0.GetFloatUnchecked(), v1.GetFloatUnchecked()));
              case VariantType.Double:
                return new Variant(Math.Min((double)v0.GetFloatUnchecked(), v1.GetDoubleUnchecked()));
              case VariantType.Decimal:
                // A float converts to decimal only by an explicit cast, and a NaN, infinite or
                // out-of-range float makes that cast throw OverflowException. The same holds for
                // the double and float casts in the Double and Decimal branches.
                return new Variant(Math.Min((decimal)v0.GetFloatUnchecked(), v1.GetDecimalUnchecked()));
              default:
                return CreateConversionError("Math.Min");
            }
          case VariantType.Double:
            switch (v1.Type)
            {
              case VariantType.Integer:
                return new Variant(Math.Min(v0.GetDoubleUnchecked(), v1.GetInt32Unchecked()));
              case VariantType.Long:
                return new Variant(Math.Min(v0.GetDoubleUnchecked(), v1.GetInt64Unchecked()));
              case VariantType.ULong:
                return new Variant(Math.Min(v0.GetDoubleUnchecked(), v1.GetUInt64Unchecked()));
              case VariantType.Single:
                return new Variant(Math.Min(v0.GetDoubleUnchecked(), v1.GetFloatUnchecked()));
              case VariantType.Double:
                return new Variant(Math.Min(v0.GetDoubleUnchecked(), v1.GetDoubleUnchecked()));
              case VariantType.Decimal:
                return new Variant(Math.Min((decimal)v0.GetDoubleUnchecked(), v1.GetDecimalUnchecked()));
              default:
                return CreateConversionError("Math.Min");
            }
          case VariantType.Decimal:
            switch (v1.Type)
            {
              case VariantType.Integer:
                return new Variant(Math.Min(v0.GetDecimalUnchecked(), v1.GetInt32Unchecked()));
              case VariantType.Long:
                return new Variant(Math.Min(v0.GetDecimalUnchecked(), v1.GetInt64Unchecked()));
              case VariantType.ULong:
                return new Variant(Math.Min(v0.GetDecimalUnchecked(), v1.GetUInt64Unchecked()));
              case VariantType.Single:
                return new Variant(Math.Min(v0.GetDecimalUnchecked(), (decimal)v1.GetFloatUnchecked()));
              case VariantType.Double:
                return new Variant(Math.Min(v0.GetDecimalUnchecked(), (decimal)v1.GetDoubleUnchecked()));
              case VariantType.Decimal:
                return new Variant(Math.Min(v0.GetDecimalUnchecked(), v1.GetDecimalUnchecked()));
              default:
                return CreateConversionError("Math.Min");
            }
          // Any first operand outside the six numeric types ends here. Each inner default likewise
          // catches an unsupported second operand, so the error always names Math.Min whichever
          // side failed.
          default:
            return CreateConversionError("Math.Min");
        }
      }

      /// <summary>
      /// A b above long.MaxValue is larger than every long, so a is the minimum. Otherwise b fits
      /// in a long and the cast loses nothing. Example: a = -5, b = 10 gives -5; a = 3, b = 2^63
      /// gives 3. The result is always built from a long.
      /// </summary>
      private static Variant MinSignedUnsigned(long a, ulong b)
      {
        return b > (ulong)long.MaxValue ? new Variant(a) : new Variant(Math.Min(a, (long)b));
      }

      public static Variant Acos(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        return d0.IsError ? d0 : new Variant(Math.Acos(d0.GetDoubleUnchecked()));
      }

      public static Variant Asin(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        // Math.Asin also returns NaN outside [-1, 1].
        return d0.IsError ? d0 : new Variant(Math.Asin(d0.GetDoubleUnchecked()));
      }

      public static Variant Atan(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        return d0.IsError ? d0 : new Variant(Math.Atan(d0.GetDoubleUnchecked()));
      }

      public static Variant Atan2(Variant v0, Variant v1)
      {
        // The unsigned subtraction rejects Boolean and the two VariantType members whose values
        // follow it. Types below Boolean wrap around to a large uint and pass the test. The check
        // runs before any conversion, and the first operand is checked first.
        if ((uint)(v0.Type - VariantType.Boolean) <= 2U)
        {
          return CreateConversionError("Math.Atan2");
        }
        if ((uint)(v1.Type - VariantType.Boolean) <= 2U)
        {
          return CreateConversionError("Math.Atan2");
        }
        // v0 is the y value and v1 the x value, matching Math.Atan2(y, x), so Atan2(1, 1) is about
        // 0.785. v1 is converted only after v0 has converted without error.
        Variant d0 = v0.ToDoubleVariant();
        if (d0.IsError) return d0;
        Variant d1 = v1.ToDoubleVariant();
        if (d1.IsError) return d1;
        return new Variant(Math.Atan2(d0.GetDoubleUnchecked(), d1.GetDoubleUnchecked()));
      }

      public static Variant Cos(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        return d0.IsError ? d0 : new Variant(Math.Cos(d0.GetDoubleUnchecked()));
      }

      public static Variant Cosh(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        return d0.IsError ? d0 : new Variant(Math.Cosh(d0.GetDoubleUnchecked()));
      }

      public static Variant Exp(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        // Large inputs overflow to positive infinity; for example, Exp(710) is Infinity.
        return d0.IsError ? d0 : new Variant(Math.Exp(d0.GetDoubleUnchecked()));
      }

      public static Variant Log(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        // Math.Log returns negative infinity for zero and NaN for negative values.
        return d0.IsError ? d0 : new Variant(Math.Log(d0.GetDoubleUnchecked()));
      }

      public static Variant Log(Variant v0, Variant v1)
      {
        Variant d0 = v0.ToDoubleVariant();
        if (d0.IsError) return d0;
        Variant d1 = v1.ToDoubleVariant();
        if (d1.IsError) return d1;
        // v1 is the base, so Log(8, 2) is 3. As with Atan2, v1 is converted only after v0 has
        // converted without error.
        return new Variant(Math.Log(d0.GetDoubleUnchecked(), d1.GetDoubleUnchecked()));
      }

      public static Variant Log10(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        // Example: Log10(1000) is 3. Zero gives negative infinity.
        return d0.IsError ? d0 : new Variant(Math.Log10(d0.GetDoubleUnchecked()));
      }

      public static Variant Pow(Variant v0, Variant v1)
      {
        // Type checks, conversions and error results are left entirely to Variant.Pow.
        return Variant.Pow(v0, v1);
      }

      public static Variant Sin(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        return d0.IsError ? d0 : new Variant(Math.Sin(d0.GetDoubleUnchecked()));
      }

      public static Variant Sinh(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        return d0.IsError ? d0 : new Variant(Math.Sinh(d0.GetDoubleUnchecked()));
      }

      public static Variant SquareRoot(Variant v0)
      {
        Variant d0 = v0.ToDoubleVariant();
        // Math.Sqrt returns NaN for negative input; for example, SquareRoot(-4) is NaN and not an
        // error Variant.
        return d0.IsError ? d0 : new Variant(Math.Sqrt(d0.GetDoubleUnchecked()));
      }

      #endregion
    }
  }
}
