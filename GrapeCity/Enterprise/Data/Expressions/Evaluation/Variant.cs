/*
 * Defines a dynamically typed value for expression evaluation, together with its comparisons,
 * arithmetic, bitwise operations, conversions, formatting and parsing. One reference slot holds
 * either a shared kind tag or the boxed payload (string, enum, error or object), while numbers,
 * booleans, dates and spans live as raw bits in overlapping fields, and Type rebuilds the kind
 * from both. Most operations switch on the left kind and then on the right, promoting mixed pairs
 * to long, double or decimal and reading text with invariant number parsing. Arithmetic and
 * bitwise operators return error Variants on failure, while CompareTo, Equals, the ordering
 * operators and several casts throw.
 */
namespace GrapeCity.Enterprise.Data.Expressions.Evaluation
{
  using System;
  using System.Collections;
  using System.Diagnostics;
  using System.Globalization;
  using System.Reflection;
  using System.Runtime.InteropServices;

  /// <summary>
  /// Provides operations for use within expression evaluation.
  /// These operations include the standard binary operations expected within expression evaluation.
  /// The operands can be of any type the Variant itself supports.
  /// </summary>
  [Serializable]
  [StructLayout(LayoutKind.Explicit)]
  [DebuggerDisplay("{Type}({ToString()})")]
  public struct Variant
    : IEquatable<Variant>, IComparable<Variant>, IComparable, IFormattable
  {
    /// <summary>
    /// Equality comparer for using with collections
    /// </summary>
    public static readonly VariantComparer Comparer = new VariantComparer();

    /// <summary>
    /// Equality comparer for using with collections
    /// </summary>
    public sealed class VariantComparer : System.Collections.Generic.IComparer<Variant>, System.Collections.Generic.IEqualityComparer<Variant>
    {
      /// <summary>
      /// Compares both <see cref="Variant"/> together
      /// </summary>
      /// <param name="x">First <see cref="Variant"/> object</param>
      /// <param name="y">Second <see cref="Variant"/> object</param>
      /// <returns></returns>
      public int Compare(Variant x, Variant y)
      {
        // Delegates to the throwing CompareTo. Sorting a collection that mixes, for example, a
        // Date and an Int64 therefore raises InvalidVariantOperationException instead of putting
        // the two in some order. Callers who need a non-throwing order must use TryCompareTo
        // themselves.
        return x.CompareTo(y);
      }

      /// <summary>
      /// Compares both <see cref="Variant"/> together for equality
      /// </summary>
      /// <param name="x">First <see cref="Variant"/> object</param>
      /// <param name="y">Second <see cref="Variant"/> object</param>
      /// <returns></returns>
      public bool Equals(Variant x, Variant y)
      {
        // Delegates to Variant.Equals, which falls back to CompareTo for most pairs. A dictionary
        // lookup that meets an incompatible pair, such as a Date key probed with an Int64, throws
        // instead of reporting inequality.
        return x.Equals(y);
      }

      /// <summary>
      /// Gets hash code for a <see cref="Variant"/>
      /// </summary>
      /// <param name="obj"><see cref="Variant"/> object</param>
      /// <returns>Hash code for the object</returns>
      public int GetHashCode(Variant obj)
      {
        // Uses the struct's own hash. A Bool true hashes as -1 because its stored bits are -1.
        // Equal strings hash equally because the string's own hash is used.
        return obj.GetHashCode();
      }
    }

    /// <summary>
    /// This class serves as a facade it is NOT a Variant. Access like this clearly defines the operation as being expressional.
    /// </summary>
    private sealed class VariantTypeClass
    {
      #region Class data

      /// <summary>
      /// One shared instance per kind lets a tag be assigned without allocating. Equality still
      /// compares Type, so a separately created instance would also match.
      /// </summary>
      public static VariantTypeClass Null = new VariantTypeClass(VariantType.Null),
        Bool = new VariantTypeClass(VariantType.Bool),
        Int32 = new VariantTypeClass(VariantType.Int32),
        Int64 = new VariantTypeClass(VariantType.Int64),
        UInt64 = new VariantTypeClass(VariantType.UInt64),
        Enum = new VariantTypeClass(VariantType.Enum),
        Float = new VariantTypeClass(VariantType.Float),
        Double = new VariantTypeClass(VariantType.Double),
        Decimal = new VariantTypeClass(VariantType.Decimal),
        TimeSpan = new VariantTypeClass(VariantType.TimeSpan),
        Date = new VariantTypeClass(VariantType.Date),
        Object = new VariantTypeClass(VariantType.Object),
        String = new VariantTypeClass(VariantType.String);

      #endregion

      /// <summary>
      /// Only the static fields above call this private constructor, so each VariantType has one
      /// shared tag object. That is what lets the equality operators below settle most comparisons
      /// by reference identity.
      /// </summary>
      private VariantTypeClass(VariantType type)
      {
        this.Type = type;
      }

      /// <summary>
      /// Set once by the constructor. The private setter keeps the shared tags from being retagged
      /// after creation, which would silently change the kind of every Variant using that tag.
      /// </summary>
      internal VariantType Type { get; private set; }

      /// <summary>
      /// A null argument counts as equal here, which differs from operator ==, where null equals
      /// only null.
      /// </summary>
      public override bool Equals(object obj)
      {
        var info = obj as VariantTypeClass;
        // Casting to object makes the null test a plain reference test instead of a call back into
        // this class's own operator ==.
        return (object)info == null || info.Type == this.Type;
      }

      /// <summary>
      /// Hashes by the enum value, which matches Equals and operator ==, since both also compare
      /// only Type.
      /// </summary>
      public override int GetHashCode()
      {
        return (int)this.Type;
      }

      public override string ToString()
      {
        // Gives the VariantType member name, such as "Double".
        return this.Type.ToString();
      }

      public static bool operator ==(VariantTypeClass a, VariantTypeClass b)
      {
        // Because tags are shared, most comparisons end here on identity. This test also covers
        // the case where both sides are null.
        if (object.ReferenceEquals(a, b))
          return true;
        // The object casts keep these null tests from recursing into this same operator.
        if ((object)a == null || (object)b == null)
          return false;
        return a.Type == b.Type;
      }

      public static bool operator !=(VariantTypeClass a, VariantTypeClass b)
      {
        // Mirror of operator ==: identical references, including two nulls, are never unequal.
        if (object.ReferenceEquals(a, b))
          return false;
        if ((object)a == null || (object)b == null)
          return true;
        return a.Type != b.Type;
      }

      /// <summary>
      /// Error and Array have no tag, so converting them throws InvalidCastException. Those kinds
      /// are identified from the stored reference instead.
      /// </summary>
      public static explicit operator VariantTypeClass(VariantType type)
      {
        // Maps each tagged kind to its shared instance, so storing a tag in a Variant never
        // allocates.
        switch (type)
        {
          case VariantType.Null:
            return VariantTypeClass.Null;
          case VariantType.Bool:
            return VariantTypeClass.Bool;
          case VariantType.Int32:
            return VariantTypeClass.Int32;
          case VariantType.Int64:
            return VariantTypeClass.Int64;
          case VariantType.UInt64:
            return VariantTypeClass.UInt64;
          case VariantType.Enum:
            return VariantTypeClass.Enum;
          case VariantType.Float:
            return VariantTypeClass.Float;
          case VariantType.Double:
            return VariantTypeClass.Double;
          case VariantType.Decimal:
            return VariantTypeClass.Decimal;
          case VariantType.TimeSpan:
            return VariantTypeClass.TimeSpan;
          case VariantType.Date:
            return VariantTypeClass.Date;
          case VariantType.String:
            return VariantTypeClass.String;
          case VariantType.Object:
            return VariantTypeClass.Object;
          default:
            throw new InvalidCastException();
        }
      }
    }

#pragma warning disable CS0649
    /// <summary>
    /// Explicit layout: the payload is either a boxed value (string, enum, error, object, array) or
    /// a VariantTypeClass tag for the numeric and date kinds. Offset 0 holds this reference so the
    /// GC can track it; value fields sit at offset 8.
    /// </summary>
    [FieldOffset(0)]
    private object _objectOrType;
#pragma warning restore CS0649

    /// <summary>
    /// Int64, UInt64, Float, Double, Decimal and IsArray all overlap at offset 8. Only the field
    /// matching Type is meaningful, so reading another one reinterprets raw bits. For example, a
    /// Double 1.0 read as Int64 does not give 1.
    /// </summary>
    [FieldOffset(8)]
    internal readonly long Int64;
    /// <summary>
    /// These are the same 8 bytes as Int64. The ulong constructor writes here, so the full unsigned
    /// range survives with no sign conversion.
    /// </summary>
    [FieldOffset(8)]
    internal readonly ulong UInt64;
    [FieldOffset(8)]
    internal readonly float Float;
    /// <summary>
    /// Holds Double payloads. Every operator that yields a double result goes through the double
    /// constructor, which writes only this field and the Double tag.
    /// </summary>
    [FieldOffset(8)]
    internal readonly double Double;
    /// <summary>
    /// A decimal is 16 bytes, so it spans bytes 8 to 23 and sets the struct's size. Every Variant
    /// reserves that room, even one holding a bool.
    /// </summary>
    [FieldOffset(8)]
    internal readonly decimal Decimal;
    /// <summary>
    /// IsArray overlaps the numeric fields, so Type checks it only after ruling out the tagged,
    /// string, error and enum cases. Otherwise a numeric payload with a nonzero first byte would
    /// look like an array.
    /// </summary>
    [FieldOffset(8)]
    private readonly bool IsArray;

    /// <summary>
    /// Shared text for the per-operator error Variants below. Only their ErrorCode and Method
    /// differ.
    /// </summary>
    private const string evaluationErrorMessage = "The operation is not applicable for the given argument(s).";

    /// <summary>
    /// Non-throwing counterpart of CompareTo. It returns false instead of throwing for errors, for
    /// unsupported type pairs, and for strings that do not parse. Its branches mirror CompareTo,
    /// except that Null against Error reports failure.
    /// </summary>
    public bool TryCompareTo(Variant other, out int result)
    {
      // Dispatches on the left kind, then on the right kind, and compares in the wider of the two
      // representations. Each case either sets result and returns true, or sets result to 0 and
      // returns false.
      switch (this.Type)
      {
        // An Error on the left fails at once, without examining the other operand.
        case VariantType.Error:
          result = 0;
          return false;
        // Null compares as the zero of the other operand's type: 0, 0.0, decimal.Zero,
        // DateTime.MinValue, TimeSpan.Zero or the empty string. Against objects and enums it sorts
        // first (-1).
        case VariantType.Null:
          switch (other.Type)
          {
            case VariantType.Null:
              result = 0;
              return true;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Bool, Int32 and Int64 all keep their value in the Int64 field, so one comparison
              // serves all three. Null against True compares 0 with -1 and gives 1, so Null sorts
              // after True.
              result = 0L.CompareTo(other.Int64);
              return true;
            case VariantType.UInt64:
              ulong num = 0UL;
              // Zero can never exceed an unsigned value, so this result is only 0 or -1.
              result = num.CompareTo(other.UInt64);
              return true;
            case VariantType.Double:
              // double.CompareTo orders NaN below every other value, so Null against a NaN Double
              // gives 1.
              result = 0.0.CompareTo(other.Double);
              return true;
            case VariantType.Float:
              float num2 = 0.0f;
              result = num2.CompareTo(other.Float);
              return true;
            case VariantType.Decimal:
              var num3 = decimal.Zero;
              result = num3.CompareTo(other.Decimal);
              return true;
            case VariantType.Date:
              var minValue1 = DateTime.MinValue;
              // MinValue is the earliest possible date, so Null against a Date gives 0 or -1.
              result = minValue1.CompareTo(other.Date);
              return true;
            case VariantType.TimeSpan:
              var zero = TimeSpan.Zero;
              result = zero.CompareTo(other.TimeSpan);
              return true;
            case VariantType.String:
              // This goes through string.CompareTo, which uses the current culture, not the
              // invariant comparer used between two String operands.
              result = string.Empty.CompareTo(other.Str);
              return true;
            case VariantType.Error:
              result = 0;
              return false;
            default:
              result = -1;
              return true;
          }
        case VariantType.Bool:
          switch (other.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // True is stored as -1, so True against Int32 0 compares -1 with 0 and gives -1.
              // True therefore sorts below zero.
              result = this.Int64.CompareTo(other.Int64);
              return true;
            case VariantType.Enum:
              // EnumValue converts the boxed enum to long on every read, so enums of any
              // underlying integer type compare numerically.
              result = this.Int64.CompareTo(other.EnumValue);
              return true;
            case VariantType.UInt64:
              // A UInt64 above long.MaxValue wraps to a negative value in this cast, so it
              // compares as smaller.
              result = this.Int64.CompareTo((long)other.UInt64);
              return true;
            case VariantType.Double:
              // Converting a long to double rounds values beyond 2^53. A large Int64 and a Double
              // that differ only in low digits can therefore compare as equal.
              result = ((double)(this.Int64)).CompareTo(other.Double);
              return true;
            case VariantType.Float:
              result = ((double)this.Int64).CompareTo(Variant.ToDouble(other.Float));
              return true;
            case VariantType.Decimal:
              // A long converts exactly to decimal, so this comparison loses nothing on either
              // side.
              result = ((decimal)this.Int64).CompareTo(other.Decimal);
              return true;
            case VariantType.String:
              bool bResult;
              // The text is parsed numerically first. True against "0" compares true with false
              // and gives 1, while True against "yes" fails because neither parse accepts it.
              if (Variant.TryConvertToBool(other.Str, out bResult))
              {
                result = this.Bool.CompareTo(bResult);
                return true;
              }
              result = 0;
              return false;
            default:
              result = 0;
              return false;
          }
        case VariantType.Int32:
        case VariantType.Int64:
          switch (other.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              result = this.Int64.CompareTo(other.Int64);
              return true;
            case VariantType.Enum:
              result = this.Int64.CompareTo(other.EnumValue);
              return true;
            case VariantType.UInt64:
              result = this.Int64.CompareTo((long)other.UInt64);
              return true;
            case VariantType.Double:
              result = ((double)(this.Int64)).CompareTo(other.Double);
              return true;
            case VariantType.Float:
              result = ((double)this.Int64).CompareTo(Variant.ToDouble(other.Float));
              return true;
            case VariantType.Decimal:
              result = ((decimal)this.Int64).CompareTo(other.Decimal);
              return true;
            case VariantType.String:
              double dResult;
              // Int64 9 against "10.5" compares 9.0 with 10.5 and gives -1. Text that is not a
              // number makes the method return false.
              if (Variant.TryConvertToDouble(other.Str, out dResult))
              {
                result = ((double)(this.Int64)).CompareTo(dResult);
                return true;
              }
              result = 0;
              return false;
            default:
              result = 0;
              return false;
          }
        case VariantType.Enum:
          switch (other.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // An enum compares by its numeric value, so an enum member with value 2 compares as
              // 0 against Int32 2.
              result = this.EnumValue.CompareTo(other.Int64);
              return true;
            case VariantType.Enum:
              // Two enums compare by number only. Members of different enum types that share a
              // number therefore compare as 0.
              result = this.EnumValue.CompareTo(other.EnumValue);
              return true;
            case VariantType.UInt64:
              result = this.EnumValue.CompareTo((long)other.UInt64);
              return true;
            case VariantType.Double:
              result = ((double)(this.EnumValue)).CompareTo(other.Double);
              return true;
            case VariantType.Float:
              result = ((double)this.EnumValue).CompareTo(Variant.ToDouble(other.Float));
              return true;
            case VariantType.Decimal:
              result = ((decimal)this.EnumValue).CompareTo(other.Decimal);
              return true;
            case VariantType.String:
              double dResult;
              if (Variant.TryConvertToDouble(other.Str, out dResult))
              {
                result = ((double)(this.EnumValue)).CompareTo(dResult);
                return true;
              }
              result = 0;
              return false;
            default:
              result = 0;
              return false;
          }
        case VariantType.UInt64:
          switch (other.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // This side is cast to long as well, so a UInt64 above long.MaxValue becomes
              // negative and sorts below every non-negative signed value.
              result = ((long)(this.UInt64)).CompareTo(other.Int64);
              return true;
            case VariantType.Enum:
              result = ((long)(this.UInt64)).CompareTo(other.EnumValue);
              return true;
            case VariantType.UInt64:
              // With both sides unsigned, the values are compared directly as ulong, with no wrap.
              ulong num = this.UInt64;
              result = num.CompareTo(other.UInt64);
              return true;
            case VariantType.Double:
              // Converting a ulong to double rounds values beyond 2^53.
              result = ((double)(this.UInt64)).CompareTo(other.Double);
              return true;
            case VariantType.Float:
              result = ((double)(this.UInt64)).CompareTo(Variant.ToDouble(other.Float));
              return true;
            case VariantType.Decimal:
              // A ulong converts exactly to decimal.
              result = ((decimal)this.UInt64).CompareTo(other.Decimal);
              return true;
            case VariantType.String:
              double dResult;
              // Unlike the Int64 and Enum branches, this uses TryParseDouble directly, so a null
              // string fails here instead of being read as 0.
              if (Variant.TryParseDouble(other.Str, out dResult))
              {
                result = ((double)(this.UInt64)).CompareTo(dResult);
                return true;
              }
              result = 0;
              return false;
            default:
              result = 0;
              return false;
          }
        case VariantType.Double:
          switch (other.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Integers are widened to double before comparing, so a Bool True takes part as
              // -1.0.
              result = this.Double.CompareTo((double)(other.Int64));
              return true;
            case VariantType.Enum:
              result = this.Double.CompareTo((double)(other.EnumValue));
              return true;
            case VariantType.UInt64:
              result = this.Double.CompareTo((double)(other.UInt64));
              return true;
            case VariantType.Double:
              // double.CompareTo treats NaN as equal to NaN and as smaller than everything else,
              // unlike the == operator on doubles. A NaN Double therefore equals another NaN
              // Double through Equals.
              result = this.Double.CompareTo(other.Double);
              return true;
            case VariantType.Float:
              // Float 0.1f widens to exactly 0.1, so Double 0.1 against Float 0.1f gives 0.
              result = this.Double.CompareTo(Variant.ToDouble(other.Float));
              return true;
            case VariantType.Decimal:
              // Converting a double to decimal throws OverflowException for NaN, infinity or
              // magnitudes above about 7.9e28, even in the Try variant.
              result = ((decimal)this.Double).CompareTo(other.Decimal);
              return true;
            case VariantType.String:
              double dResult;
              // The text is read with invariant number parsing, where a comma is a thousands
              // separator, so "1,5" compares as 15.
              if (Variant.TryParseDouble(other.Str, out dResult))
              {
                result = this.Double.CompareTo(dResult);
                return true;
              }
              result = 0;
              return false;
            default:
              result = 0;
              return false;
          }
        case VariantType.Float:
          switch (other.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              result = Variant.ToDouble(this.Float).CompareTo((double)(other.Int64));
              return true;
            case VariantType.Enum:
              result = Variant.ToDouble(this.Float).CompareTo((double)(other.EnumValue));
              return true;
            case VariantType.UInt64:
              result = Variant.ToDouble(this.Float).CompareTo((double)(other.UInt64));
              return true;
            case VariantType.Double:
              result = Variant.ToDouble(this.Float).CompareTo(other.Double);
              return true;
            case VariantType.Float:
              result = Variant.ToDouble(this.Float).CompareTo(Variant.ToDouble(other.Float));
              return true;
            case VariantType.Decimal:
              // ToDecimal keeps seven significant digits of the float, so Float 0.1f compares
              // equal to Decimal 0.1.
              result = Variant.ToDecimal(this.Float).CompareTo(other.Decimal);
              return true;
            case VariantType.String:
              double dResult;
              if (Variant.TryParseDouble(other.Str, out dResult))
              {
                result = Variant.ToDouble(this.Float).CompareTo(dResult);
                return true;
              }
              result = 0;
              return false;
            default:
              result = 0;
              return false;
          }
        case VariantType.Decimal:
          switch (other.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // The right side is converted to decimal. Conversions from long, enum and ulong are
              // exact.
              result = this.Decimal.CompareTo((decimal)(other.Int64));
              return true;
            case VariantType.Enum:
              result = this.Decimal.CompareTo((decimal)(other.EnumValue));
              return true;
            case VariantType.UInt64:
              result = this.Decimal.CompareTo((decimal)(other.UInt64));
              return true;
            case VariantType.Double:
              // The double is converted to decimal, which rounds it to 15 significant digits, so
              // Decimal 0.1 equals Double 0.1.
              result = this.Decimal.CompareTo((decimal)(other.Double));
              return true;
            case VariantType.Float:
              result = this.Decimal.CompareTo(Variant.ToDecimal(other.Float));
              return true;
            case VariantType.Decimal:
              result = this.Decimal.CompareTo(other.Decimal);
              return true;
            case VariantType.String:
              decimal dResult;
              // Invariant decimal parsing that allows exponents, so Decimal 100 against "1e2"
              // gives 0.
              if (Variant.TryConvertToDecimal(other.Str, out dResult))
              {
                result = this.Decimal.CompareTo(dResult);
                return true;
              }
              result = 0;
              return false;
            default:
              result = 0;
              return false;
          }
        case VariantType.TimeSpan:
          switch (other.Type)
          {
            case VariantType.Null:
              // Null acts as a zero span, so negative spans sort before Null.
              result = this.TimeSpan.CompareTo(TimeSpan.Zero);
              return true;
            case VariantType.TimeSpan:
              result = this.TimeSpan.CompareTo(other.TimeSpan);
              return true;
            case VariantType.String:
              TimeSpan ts;
              // Invariant span parsing, so "1.02:03:04" means one day, two hours, three minutes
              // and four seconds.
              if (Variant.TryConvertToTimeSpan(other.Str, out ts))
              {
                result = this.TimeSpan.CompareTo(ts);
                return true;
              }
              result = 0;
              return false;
            default:
              result = 0;
              return false;
          }
        case VariantType.Date:
          switch (other.Type)
          {
            case VariantType.Null:
              // No date precedes MinValue, so this result is 0 or 1.
              result = this.Date.CompareTo(DateTime.MinValue);
              return true;
            case VariantType.Date:
              result = this.Date.CompareTo(other.Date);
              return true;
            case VariantType.String:
              DateTime dt;
              // DateTime.CompareTo compares ticks only. A parsed UTC value and a stored date with
              // the same clock reading therefore compare as 0.
              if (Variant.TryConvertToDate(other.Str, out dt))
              {
                result = this.Date.CompareTo(dt);
                return true;
              }
              result = 0;
              return false;
            default:
              result = 0;
              return false;
          }
        case VariantType.Object:
          switch (other.Type)
          {
            case VariantType.Null:
              // Objects sort after Null, the mirror of Null's -1 against objects, so swapping the
              // operands flips the sign.
              result = 1;
              return true;
            case VariantType.Object:
              // The invariant Comparer uses IComparable on the left object and throws
              // ArgumentException if neither object implements it.
              result = System.Collections.Comparer.DefaultInvariant.Compare(this.Object, other.Object);
              return true;
            default:
              result = 0;
              return false;
          }
        case VariantType.String:
          switch (other.Type)
          {
            case VariantType.Null:
              // Null counts as the empty string here. The comparison runs through string.CompareTo
              // with the current culture.
              result = this.Str.CompareTo(string.Empty);
              return true;
            case VariantType.Bool:
              bool bResult;
              // Same numeric-first parsing as the Bool branch with the operands reversed. "2"
              // against True compares true with true and gives 0.
              if (Variant.TryConvertToBool(this.Str, out bResult))
              {
                result = bResult.CompareTo(other.Bool);
                return true;
              }
              result = 0;
              return false;
            case VariantType.Int32:
            case VariantType.Int64:
              double dResult;
              if (Variant.TryConvertToDouble(this.Str, out dResult))
              {
                // Text "2.5" against Int64 2 compares 2.5 with 2.0 and gives 1. The long is
                // widened to double for the call.
                result = dResult.CompareTo(other.Int64);
                return true;
              }
              result = 0;
              return false;
            case VariantType.Enum:
              if (Variant.TryConvertToDouble(this.Str, out dResult))
              {
                result = dResult.CompareTo(other.EnumValue);
                return true;
              }
              result = 0;
              return false;
            case VariantType.UInt64:
              if (Variant.TryConvertToDouble(this.Str, out dResult))
              {
                // The ulong is widened to double, which rounds it beyond 2^53.
                result = dResult.CompareTo(other.UInt64);
                return true;
              }
              result = 0;
              return false;
            case VariantType.Double:
              if (Variant.TryConvertToDouble(this.Str, out dResult))
              {
                result = dResult.CompareTo(other.Double);
                return true;
              }
              result = 0;
              return false;
            case VariantType.Float:
              if (Variant.TryConvertToFloat(this.Str, out dResult))
              {
                result = dResult.CompareTo(Variant.ToDouble(other.Float));
                return true;
              }
              result = 0;
              return false;
            case VariantType.Decimal:
              decimal dResultDecimal;
              // Text against Decimal is parsed as decimal directly, with no detour through double,
              // so no digits are lost.
              if (Variant.TryConvertToDecimal(this.Str, out dResultDecimal))
              {
                result = dResultDecimal.CompareTo(other.Decimal);
                return true;
              }
              result = 0;
              return false;
            case VariantType.TimeSpan:
              TimeSpan ts;
              if (Variant.TryConvertToTimeSpan(this.Str, out ts))
              {
                // Invariant span parsing, as in the TimeSpan branch above.
                result = ts.CompareTo(other.TimeSpan);
                return true;
              }
              result = 0;
              return false;
            case VariantType.Date:
              DateTime dt;
              if (Variant.TryConvertToDate(this.Str, out dt))
              {
                // RoundtripKind keeps a trailing Z as a UTC Kind instead of converting to local
                // time. Only the ticks take part in the comparison.
                result = dt.CompareTo(other.Date);
                return true;
              }
              result = 0;
              return false;
            case VariantType.String:
              // The invariant-culture comparison is linguistic, not ordinal. Its sign is clamped
              // to -1, 0 or 1 so callers get a normalized result.
              int comparand = StringComparer.InvariantCulture.Compare(this.Str, other.Str);
              result = comparand < 0 ? -1 : (comparand > 0 ? 1 : 0);
              return true;
            default:
              result = 0;
              return false;
          }
        default:
          result = 0;
          // Array, and any left kind without a case, reports failure.
          return false;
      }
    }

    /// <summary>
    /// Throwing counterpart of TryCompareTo. Unsupported type pairs and Error operands raise
    /// InvalidVariantOperationException, and unparsable strings raise the FormatException from the
    /// Parse helpers, tagged with the operation name and the operand.
    /// </summary>
    public int CompareTo(Variant b)
    {
      // Same dispatch and promotions as TryCompareTo. Here failures throw, and text goes through
      // the Parse helpers instead of the Try helpers.
      switch (this.Type)
      {
        case VariantType.Null:
          switch (b.Type)
          {
            case VariantType.Null:
              return 0;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Null against False compares 0 with 0 and gives 0, so Null and False compare as
              // equal.
              return 0L.CompareTo(b.Int64);
            case VariantType.UInt64:
              var num1 = 0UL;
              return num1.CompareTo(b.UInt64);
            case VariantType.Double:
              var num2 = 0.0;
              return num2.CompareTo(b.Double);
            case VariantType.Float:
              var num3 = 0.0f;
              return num3.CompareTo(b.Float);
            case VariantType.Decimal:
              var num4 = decimal.Zero;
              return num4.CompareTo(b.Decimal);
            case VariantType.Date:
              var minValue = DateTime.MinValue;
              return minValue.CompareTo(b.Date);
            case VariantType.TimeSpan:
              var zero = TimeSpan.Zero;
              return zero.CompareTo(b.TimeSpan);
            case VariantType.String:
              // Culture-sensitive string.CompareTo, unlike the invariant comparison used between
              // two strings.
              return string.Empty.CompareTo(b.Str);
            default:
              // The default also catches Error, so Null against an Error returns -1 here rather
              // than throwing.
              return -1;
          }
        case VariantType.Bool:
          switch (b.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Bool, Int32 and Int64 compare their stored longs, so False against Int32 0 gives
              // 0.
              return this.Int64.CompareTo(b.Int64);
            case VariantType.Enum:
              return this.Int64.CompareTo(b.EnumValue);
            case VariantType.UInt64:
              // The ulong is reinterpreted as a long, so UInt64 18446744073709551615 reads as -1
              // and compares equal to True.
              return this.Int64.CompareTo((long)b.UInt64);
            case VariantType.Double:
              return ((double)(this.Int64)).CompareTo(b.Double);
            case VariantType.Float:
              return ((double)this.Int64).CompareTo(Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return ((decimal)this.Int64).CompareTo(b.Decimal);
            case VariantType.String:
              bool result = this.Bool;
              // Parses with NumberStyles.Any, so "1", "0.0" and currency-formatted numbers also
              // convert to booleans.
              return result.CompareTo(b.ParseBoolean());
            default:
              // The right operand goes into the exception, because it is the one this kind cannot
              // be compared with.
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.Int32:
        case VariantType.Int64:
          switch (b.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return this.Int64.CompareTo(b.Int64);
            case VariantType.Enum:
              return this.Int64.CompareTo(b.EnumValue);
            case VariantType.UInt64:
              return this.Int64.CompareTo((long)b.UInt64);
            case VariantType.Double:
              return ((double)(this.Int64)).CompareTo(b.Double);
            case VariantType.Float:
              return ((double)this.Int64).CompareTo(Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return ((decimal)this.Int64).CompareTo(b.Decimal);
            case VariantType.String:
              double result = this.Int64;
              // Int64 5 against "abc" throws from ParseDouble rather than producing any ordering.
              return result.CompareTo(b.ParseDouble());
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.Enum:
          switch (b.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return this.EnumValue.CompareTo(b.Int64);
            case VariantType.Enum:
              return this.EnumValue.CompareTo(b.EnumValue);
            case VariantType.UInt64:
              return this.EnumValue.CompareTo((long)b.UInt64);
            case VariantType.Double:
              return ((double)(this.EnumValue)).CompareTo(b.Double);
            case VariantType.Float:
              return ((double)this.EnumValue).CompareTo(Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return ((decimal)this.EnumValue).CompareTo(b.Decimal);
            case VariantType.String:
              double result = this.EnumValue;
              return result.CompareTo(b.ParseDouble());
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.UInt64:
          switch (b.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return ((long)(this.UInt64)).CompareTo(b.Int64);
            case VariantType.Enum:
              return ((long)(this.UInt64)).CompareTo(b.EnumValue);
            case VariantType.UInt64:
              ulong num = this.UInt64;
              return num.CompareTo(b.UInt64);
            case VariantType.Double:
              return ((double)(this.UInt64)).CompareTo(b.Double);
            case VariantType.Float:
              return ((double)(this.UInt64)).CompareTo(Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return ((decimal)this.UInt64).CompareTo(b.Decimal);
            case VariantType.String:
              double result = this.UInt64;
              return result.CompareTo(b.ParseDouble());
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.Double:
          switch (b.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return this.Double.CompareTo((double)(b.Int64));
            case VariantType.Enum:
              return this.Double.CompareTo((double)(b.EnumValue));
            case VariantType.UInt64:
              return this.Double.CompareTo((double)(b.UInt64));
            case VariantType.Double:
              return this.Double.CompareTo(b.Double);
            case VariantType.Float:
              return this.Double.CompareTo(Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return ((decimal)this.Double).CompareTo(b.Decimal);
            case VariantType.String:
              double result = this.Double;
              return result.CompareTo(b.ParseDouble());
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.Float:
          switch (b.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return Variant.ToDouble(this.Float).CompareTo((double)(b.Int64));
            case VariantType.Enum:
              return Variant.ToDouble(this.Float).CompareTo((double)(b.EnumValue));
            case VariantType.UInt64:
              return Variant.ToDouble(this.Float).CompareTo((double)(b.UInt64));
            case VariantType.Double:
              return Variant.ToDouble(this.Float).CompareTo(b.Double);
            case VariantType.Float:
              return Variant.ToDouble(this.Float).CompareTo(Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return Variant.ToDecimal(this.Float).CompareTo(b.Decimal);
            case VariantType.String:
              double result = Variant.ToDouble(this.Float);
              return result.CompareTo(b.ParseDouble());
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.Decimal:
          switch (b.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return this.Decimal.CompareTo((decimal)(b.Int64));
            case VariantType.Enum:
              return this.Decimal.CompareTo((decimal)(b.EnumValue));
            case VariantType.UInt64:
              return this.Decimal.CompareTo((decimal)(b.UInt64));
            case VariantType.Double:
              return this.Decimal.CompareTo((decimal)(b.Double));
            case VariantType.Float:
              return this.Decimal.CompareTo(Variant.ToDecimal(b.Float));
            case VariantType.Decimal:
              return this.Decimal.CompareTo(b.Decimal);
            case VariantType.String:
              decimal result = this.Decimal;
              // ParseDecimal goes through Convert.ToDecimal, which does not accept exponents.
              // Decimal against "1e2" therefore throws here, although TryCompareTo reads the same
              // text as 100.
              return result.CompareTo(b.ParseDecimal());
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.TimeSpan:
          switch (b.Type)
          {
            case VariantType.Null:
              return this.TimeSpan.CompareTo(TimeSpan.Zero);
            case VariantType.TimeSpan:
              return this.TimeSpan.CompareTo(b.TimeSpan);
            case VariantType.String:
              var newTimeSpan = b.ParseTimeSpan();
              return this.TimeSpan.CompareTo(newTimeSpan);
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.Date:
          switch (b.Type)
          {
            case VariantType.Null:
              var minValue = DateTime.MinValue;
              return this.Date.CompareTo(minValue);
            case VariantType.Date:
              return this.Date.CompareTo(b.Date);
            case VariantType.String:
              // ParseDate uses Convert.ToDateTime with default styles, so a trailing Z is
              // converted to local time rather than kept as UTC.
              var newDate = b.ParseDate();
              return this.Date.CompareTo(newDate);
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.Object:
          switch (b.Type)
          {
            case VariantType.Null:
              return 1;
            case VariantType.Object:
              return System.Collections.Comparer.DefaultInvariant.Compare(this.Object, b.Object);
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.String:
          switch (b.Type)
          {
            case VariantType.Null:
              return this.Str.CompareTo(string.Empty);
            case VariantType.Bool:
              // ParseBoolean accepts any number style, so "1" against True compares true with true
              // and gives 0.
              var newBoolean = this.ParseBoolean();
              return newBoolean.CompareTo(b.Bool);
            case VariantType.Int32:
            case VariantType.Int64:
              var newDouble = this.ParseDouble();
              return newDouble.CompareTo(b.Int64);
            case VariantType.Enum:
              newDouble = this.ParseDouble();
              return newDouble.CompareTo(b.EnumValue);
            case VariantType.UInt64:
              newDouble = this.ParseDouble();
              return newDouble.CompareTo(b.UInt64);
            case VariantType.Double:
              newDouble = this.ParseDouble();
              return newDouble.CompareTo(b.Double);
            case VariantType.Float:
              // ParseFloat rounds the text to single precision before widening it, the same
              // treatment the Float operand gets.
              newDouble = this.ParseFloat();
              return newDouble.CompareTo(Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              decimal newDecimal = this.ParseDecimal();
              return newDecimal.CompareTo(b.Decimal);
            case VariantType.TimeSpan:
              TimeSpan newTimeSpan = this.ParseTimeSpan();
              return newTimeSpan.CompareTo(b.TimeSpan);
            case VariantType.Date:
              DateTime newDate = this.ParseDate();
              return newDate.CompareTo(b.Date);
            case VariantType.String:
              int comparand = StringComparer.InvariantCulture.Compare(this.Str, b.Str);
              if (comparand < 0)
                return -1;
              return comparand > 0 ? 1 : 0;
            default:
              throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
          }
        case VariantType.Error:
          // An Error on the left throws whatever the right operand is, and this operand is the one
          // named.
          throw InvalidVariantOperationException.EvaluationError(this, "CompareTo");
        default:
          // Array, and any other left kind without a case, ends here.
          throw InvalidVariantOperationException.EvaluationError(b, "CompareTo");
      }
    }

    public static bool operator ==(Variant a, Variant b)
    {
      // Equality goes through Equals, which throws for incompatible kinds. Date == Int64 therefore
      // raises an exception instead of returning false.
      return a.Equals(b);
    }

    public static bool operator !=(Variant a, Variant b)
    {
      // Throws for incompatible kinds, the same as ==.
      return !a.Equals(b);
    }

    public override bool Equals(object other)
    {
      // FromObject unwraps a boxed Variant and maps null to Null, so a String "" equals null
      // through this overload.
      return this.Equals(Variant.FromObject(other));
    }

    /// <summary>
    /// Empty strings and a lone NUL character are treated as equal to Null and to each other before
    /// falling back to comparison. So "", "\0" and Null all match, which plain comparison ("" vs
    /// "\0") would not give.
    /// </summary>
    public bool TryEquals(Variant other, out bool result)
    {
      // Only the Null and String combinations get special handling. Every other pair goes to
      // TryCompareTo below.
      if (this.Type == VariantType.Null)
      {
        if (other.Type == VariantType.String)
        {
          // Null matches only "" or "\0". Null against " " is false, and no comparison is made.
          result = other.Str == string.Empty || other.Str == "\0";
          return true;
        }
      }
      else if (this.Type == VariantType.String)
      {
        if (other.Type == VariantType.Null)
        {
          result = this.Str == string.Empty || this.Str == "\0";
          return true;
        }
        if (other.Type == VariantType.String)
        {
          string a = this.Str, b = other.Str;
          // An ordinal == check comes first, so identical text is equal without any culture
          // comparison.
          if (a == b)
          {
            result = true;
            return true;
          }
          // Two different strings are equal only when both are empty-like. Otherwise the result is
          // false, and no linguistic comparison is tried.
          result = (a == string.Empty || a == "\0") && (b == string.Empty || b == "\0");
          return true;
        }
      }
      int comparand;
      // All other pairs are equal when TryCompareTo gives 0. For example, Int64 1 equals the text
      // "1.0", Null equals Int32 0, and text that cannot be parsed makes the method report
      // failure.
      if (!this.TryCompareTo(other, out comparand))
      {
        result = false;
        return false;
      }
      result = comparand == 0;
      return true;
    }

    /// <summary>
    /// Same rules as TryEquals, but falls back to CompareTo, so incompatible types throw instead of
    /// returning false.
    /// </summary>
    public bool Equals(Variant b)
    {
      if (this.Type == VariantType.Null)
      {
        if (b.Type == VariantType.String)
          return b.Str == string.Empty || b.Str == "\0";
      }
      else if (this.Type == VariantType.String)
      {
        if (b.Type == VariantType.Null)
          return this.Str == string.Empty || this.Str == "\0";
        if (b.Type == VariantType.String)
        {
          var a = this.Str;
          var t = b.Str;
          if (a == t)
            return true;
          return (a == string.Empty || a == "\0") && (t == string.Empty || t == "\0");
        }
      }
      // Null equals Int32 0 and False, since Null compares as zero. Int64 1 equals Double 1.0 and
      // the text "1".
      return this.CompareTo(b) == 0;
    }

    /// <summary>
    /// Values that Equals treats as equal across types can hash differently, for example Int64 1 vs
    /// Double 1.0, or Null vs "". Mixing types as keys in one hashed collection is therefore not
    /// consistent.
    /// </summary>
    public override int GetHashCode()
    {
      switch (this.Type)
      {
        case VariantType.Null:
          // Null hashes as 0, the same as Int64 0 and False.
          return 0;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
        case VariantType.TimeSpan:
        case VariantType.Date:
          // Truncates to the low 32 bits, so values differing only in their high bits collide.
          return (int)this.Int64;
        case VariantType.UInt64:
          // Only the low 32 bits of the unsigned value are kept.
          return (int)this.UInt64;
        case VariantType.Double:
          return this.Double.GetHashCode();
        case VariantType.Float:
          return this.Float.GetHashCode();
        case VariantType.Decimal:
          return this.Decimal.GetHashCode();
        case VariantType.Enum:
        case VariantType.Object:
        case VariantType.String:
          // Enums, objects and strings defer to the stored reference's hash, so equal strings hash
          // equally.
          return this.Object.GetHashCode();
        case VariantType.Error:
          // Errors hash by their code, so two different errors that share a code get the same
          // hash.
          return (int)this.ErrorValue.ErrorCode;
        default:
          // Array, and any kind without a case, hashes as 0.
          return 0;
      }
    }

    #region Value creation

    // Used to increase performance.
    private static Variant Zero64 = new Variant(0L), ZeroU64 = new Variant(0UL),
      ZeroDouble = new Variant(0.0), ZeroFloat = new Variant(0.0f),
      ZeroDecimal = new Variant(decimal.Zero),
      ZeroTimeSpan = new Variant(TimeSpan.Zero),
      ZeroDate = new Variant(DateTime.MinValue),
      ZeroString = new Variant(string.Empty);

    /// <summary>
    /// Built through the object constructor with null, which stores the shared Null tag.
    /// </summary>
    public static readonly Variant Null = new Variant((object)null);

    /// <summary>
    /// An Int32 zero. Operators that return it make results such as Null + Null an Int32, not an
    /// Int64.
    /// </summary>
    public static readonly Variant Zero = new Variant(0);

    /// <summary>
    /// Holds -1 in Int64, the bit pattern that every Bool true uses.
    /// </summary>
    public static readonly Variant True = new Variant(true);

    /// <summary>
    /// Holds 0 in Int64, the same bits as Int32 0, which is why False compares equal to zero.
    /// </summary>
    public static readonly Variant False = new Variant(false);
    #endregion
    #region Special Error values

    /// <summary>
    /// Shared error Variants. Every failing call of operator ! returns one of these two instances
    /// instead of allocating a new error.
    /// </summary>
    private static Variant
      InvalidOperationArgumentError_Not = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator !"}),
      InvalidFormatError_Not = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidFormat) {Method = "operator !"});

    /// <summary>
    /// Its Method text is the same as the binary Add error's, so the two can be told apart only by
    /// reference.
    /// </summary>
    private static Variant
      InvalidOperationArgumentError_UnaryPlus = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator +"});

    private static Variant
      InvalidOperationArgumentError_UnaryMinus = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator -"}),
      InvalidFormatError_UnaryMinus = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidFormat) {Method = "operator -"});

    /// <summary>
    /// Add separates text that cannot be parsed (InvalidFormat) from unsupported kinds
    /// (InvalidArgument).
    /// </summary>
    private static Variant
      InvalidOperationArgumentError_Add = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator +"}),
      InvalidFormatError_Add = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidFormat) {Method = "operator +"});

    /// <summary>
    /// The Subtract format error uses ErrorCode.InvalidArgument, unlike the other *_FormatError
    /// values, which use InvalidFormat.
    /// </summary>
    private static Variant
      InvalidOperationArgumentError_Subtract = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator -"}),
      InvalidFormatError_Subtract = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator -"});

    /// <summary>
    /// Multiply has no format error, so text that cannot be parsed also returns this argument
    /// error.
    /// </summary>
    private static Variant
      InvalidOperationArgumentError_Multiply = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator *"});

    /// <summary>
    /// Divide uses this one error for unparsable text, for unsupported kinds and for zero Decimal
    /// divisors.
    /// </summary>
    private static Variant
      InvalidOperationArgumentError_Divide = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator /"});

    /// <summary>
    /// Modulus uses this one error for every failure, including a zero divisor.
    /// </summary>
    private static Variant
      InvalidOperationArgumentError_Modulus = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator %"});

    private static Variant
      InvalidOperationArgumentError_LeftShift = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator <<"}),
      InvalidOperationFormatError_LeftShift = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidFormat) {Method = "operator <<"});

    private static Variant
      InvalidOperationArgumentError_RightShift = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "operator >>"}),
      InvalidFormatError_RightShift = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidFormat) {Method = "operator >>"});

    /// <summary>
    /// Pow returns this only for unsupported kinds. Text it cannot parse gets the generic
    /// InvalidFormatError below.
    /// </summary>
    private static Variant
      InvalidOperationArgumentError_Pow = new Variant(new VariantError(evaluationErrorMessage, ErrorCode.InvalidArgument) {Method = "Pow"});

    /// <summary>
    /// These are built through CreateError, so they carry no Method name. Xor, Or and And return
    /// the two conversion errors.
    /// </summary>
    private static Variant
      InvalidFormatError = Variant.CreateError("Invalid format", ErrorCode.InvalidFormat),
      CannotConvertStringToInt64Error = Variant.CreateError("Cannot convert to Int64", ErrorCode.InvalidFormat),
      CannotConvertToInt64Error = Variant.CreateError("Invalid cast to Int64", ErrorCode.InvalidArgument);

    #endregion

    /// <summary>
    /// Null strings count as a successful 0 here. This differs from TryParseDouble, where a null
    /// string fails.
    /// </summary>
    private static bool TryConvertToDouble(string str, out double value)
    {
      if (str == null)
      {
        value = 0.0;
        return true;
      }
      // Non-null text goes to the shared invariant double parser.
      return Variant.TryParseDouble(str, out value);
    }

    private static bool TryConvertToDecimal(string str, out decimal value)
    {
      if (str == null)
      {
        value = decimal.Zero;
        return true;
      }
      // Invariant decimal parsing. Thousands separators, a leading sign, exponents and surrounding
      // spaces are allowed, but currency symbols and parentheses are not, so " 1,234.5" gives
      // 1234.5.
      return decimal.TryParse(str,
        NumberStyles.AllowDecimalPoint | NumberStyles.AllowExponent | NumberStyles.AllowLeadingSign |
        NumberStyles.AllowLeadingWhite | NumberStyles.AllowThousands | NumberStyles.AllowTrailingWhite,
        CultureInfo.InvariantCulture, out value);
    }

    /// <summary>
    /// Unlike ParseTimeSpan, which uses the current culture, this parses with the invariant
    /// culture.
    /// </summary>
    private static bool TryConvertToTimeSpan(string str, out TimeSpan value)
    {
      if (str == null)
      {
        value = TimeSpan.Zero;
        return true;
      }
      return TimeSpan.TryParse(str, CultureInfo.InvariantCulture, out value);
    }

    private static bool TryConvertToDate(string str, out DateTime value)
    {
      if (str == null)
      {
        value = DateTime.MinValue;
        return true;
      }
      // RoundtripKind keeps a trailing Z as a UTC-kind value instead of converting it to local
      // time. The parsed ticks are what later comparisons use.
      return DateTime.TryParse(str, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind, out value);
    }

    /// <summary>
    /// Numeric text is tried first, so "0" is false and any other number is true. Only after that
    /// does "True"/"False" get accepted by Convert.ToBoolean.
    /// </summary>
    private static bool TryConvertToBool(string str, out bool value)
    {
      if (str == null)
      {
        value = false;
        return true;
      }

      double d;
      // Numeric text with the invariant styles used elsewhere, so "1e3" and " -2 " both parse.
      if (double.TryParse(str,
        NumberStyles.AllowDecimalPoint | NumberStyles.AllowExponent | NumberStyles.AllowLeadingSign |
        NumberStyles.AllowLeadingWhite | NumberStyles.AllowThousands | NumberStyles.AllowTrailingWhite,
        CultureInfo.InvariantCulture, out d))
      {
        // Any nonzero number is true, so "0.0" gives false and "-2" gives true.
        value = d != 0;
        return true;
      }
      try
      {
        // Convert.ToBoolean accepts "True" or "False", ignoring case and surrounding whitespace.
        // Any other text throws FormatException, which the catch below turns into a false return.
        value = Convert.ToBoolean(str, CultureInfo.InvariantCulture);
        return true;
      }
      catch (FormatException)
      {
        // The output is false on failure, and the false return tells callers not to use it.
        value = false;
        return false;
      }
    }

    private static bool TryConvertToFloat(string str, out double value)
    {
      if (str == null)
      {
        value = 0.0;
        return true;
      }
      float d;
      // Parsed at single precision, so text compared with a Float operand is rounded the same way
      // the Float was when it was stored.
      if (float.TryParse(str,
        NumberStyles.AllowDecimalPoint | NumberStyles.AllowExponent | NumberStyles.AllowLeadingSign |
        NumberStyles.AllowLeadingWhite | NumberStyles.AllowThousands | NumberStyles.AllowTrailingWhite,
        CultureInfo.InvariantCulture, out d))
      {
        value = Variant.ToDouble(d);
        return true;
      }

      value = 0.0;
      return false;
    }

    private static bool TryParseDecimal(string str, out decimal result)
    {
      // Same styles as TryConvertToDecimal, but without its null-to-zero rule. The arithmetic
      // operators use this form.
      return decimal.TryParse(str,
        NumberStyles.AllowDecimalPoint | NumberStyles.AllowExponent | NumberStyles.AllowLeadingSign |
        NumberStyles.AllowLeadingWhite | NumberStyles.AllowThousands | NumberStyles.AllowTrailingWhite,
        CultureInfo.InvariantCulture, out result);
    }

    private static bool TryParseDouble(string str, out double bResult)
    {
      // This is the parser behind nearly all string arithmetic. The invariant culture makes "."
      // the only decimal point and "," a thousands separator, so "1,5" reads as 15.
      return double.TryParse(str,
        NumberStyles.AllowDecimalPoint | NumberStyles.AllowExponent | NumberStyles.AllowLeadingSign |
        NumberStyles.AllowLeadingWhite | NumberStyles.AllowThousands | NumberStyles.AllowTrailingWhite,
        CultureInfo.InvariantCulture, out bResult);
    }

    #region Special Methods

    /// <summary>
    /// Returns true if less than
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static bool operator <(Variant a, Variant b)
    {
      // All four ordering operators rest on the throwing CompareTo. Ordering a Date against an
      // Int64 raises an exception instead of returning false.
      return a.CompareTo(b) < 0;
    }

    /// <summary>
    /// Returns true if greater than
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static bool operator >(Variant a, Variant b)
    {
      // double.CompareTo orders NaN below all values, so a NaN Double counts as less than Double
      // 1.0 here. Plain IEEE comparison would make both < and > false.
      return a.CompareTo(b) > 0;
    }

    /// <summary>
    /// Returns true if less than equal
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static bool operator <=(Variant a, Variant b)
    {
      // Null <= Int32 0 is true, because Null compares as zero.
      return a.CompareTo(b) <= 0;
    }

    /// <summary>
    /// Returns true if greater than equal
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static bool operator >=(Variant a, Variant b)
    {
      // Null >= False is true, because Null and False compare as equal.
      return a.CompareTo(b) >= 0;
    }

    /// <summary>
    /// Performs unary operation
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static Variant operator !(Variant v)
    {
      // Logical NOT for booleans, bitwise complement for everything numeric. Null gives -1, the
      // complement of 0. Fractional inputs are rounded to even before complementing, so 2.5 gives
      // ~2 = -3.
      switch (v.Type)
      {
        case VariantType.Error:
          // Errors propagate unchanged.
          return v;
        case VariantType.Null:
          // An Int32 result, the complement of zero.
          return new Variant(-1);
        case VariantType.Bool:
          // Booleans flip logically and stay Bool, so True becomes False.
          return new Variant(v.Int64 == 0);
        case VariantType.Int32:
          // Complemented as a 32-bit int, so Int32 5 gives Int32 -6.
          return new Variant(~((int)v.Int64));
        case VariantType.Int64:
          return new Variant(~v.Int64);
        case VariantType.Enum:
          // Enums complement their numeric value, and the result is an Int64.
          return new Variant(~v.EnumValue);
        case VariantType.UInt64:
          // Casting a UInt64 above long.MaxValue wraps, so the complement is taken of the wrapped
          // signed value.
          return new Variant(~((long)v.UInt64));
        case VariantType.Double:
          // Double 3.5 rounds to 4 and gives Int64 -5.
          return new Variant(~((long)Math.Round(v.Double)));
        case VariantType.Float:
          return new Variant(~((long)Math.Round(Variant.ToDouble(v.Float))));
        case VariantType.Decimal:
          // Decimal rounding is also half to even. The long cast throws OverflowException when the
          // value falls outside the long range.
          return new Variant(~((long)Math.Round(v.Decimal)));
        case VariantType.String:
        {
          double bResult;
          if (!Variant.TryParseDouble(v.Str, out bResult))
            return Variant.InvalidFormatError_Not;
          return new Variant(~((long)Math.Round(bResult)));
        }
        default:
          // TimeSpan, Date, Object and Array have no complement and get the argument error.
          return Variant.InvalidOperationArgumentError_Not;
      }
    }

    /// <summary>
    /// Performs left shift operation
    /// </summary>
    /// <param name="a"></param>
    /// <param name="shift"></param>
    /// <returns></returns>
    public static Variant operator <<(Variant a, int shift)
    {
      switch (a.Type)
      {
        case VariantType.Null:
        case VariantType.Bool:
        case VariantType.Int32:
          // Null, Bool and Int32 shift as 32-bit ints, so the count is masked to 5 bits (shift 33
          // acts as 1). Wider kinds shift as 64-bit and mask to 6 bits.
          return new Variant(((int)a.Int64) << shift);
        case VariantType.Int64:
          // Int64 1 << 40 gives 1099511627776 as an Int64, while Int32 1 << 40 masks the count to
          // 8 and gives Int32 256.
          return new Variant(a.Int64 << shift);
        case VariantType.Enum:
          // Enum shifts produce an Int64.
          return new Variant(a.EnumValue << shift);
        case VariantType.UInt64:
          // UInt64 shifts stay unsigned, and bits shifted past bit 63 are discarded.
          return new Variant(a.UInt64 << shift);
        case VariantType.Double:
          // Fractions are truncated toward zero before shifting, unlike operator !, which rounds.
          return new Variant(((long)a.Double) << shift);
        case VariantType.Float:
          return new Variant(((long)Variant.ToDouble(a.Float)) << shift);
        case VariantType.Decimal:
          // The decimal-to-long cast truncates, and it throws OverflowException when the value
          // does not fit a long.
          return new Variant(((long)a.Decimal) << shift);
        case VariantType.String:
        {
          double bResult;
          if (!Variant.TryParseDouble(a.Str, out bResult))
            return Variant.InvalidOperationFormatError_LeftShift;
          return new Variant(((long)bResult) << shift);
        }
        // Error operands are not passed through here. Like TimeSpan, Date, Object and Array, they
        // get the left-shift argument error.
        default:
          // Structure error
          return Variant.InvalidOperationArgumentError_LeftShift;
      }
    }

    /// <summary>
    /// Performs right shift
    /// </summary>
    /// <param name="a"></param>
    /// <param name="shift"></param>
    /// <returns></returns>
    public static Variant operator >>(Variant a, int shift)
    {
      switch (a.Type)
      {
        case VariantType.Null:
        case VariantType.Bool:
        case VariantType.Int32:
          // Right shifts of signed values are arithmetic, so Int32 -8 >> 1 gives -4.
          return new Variant(((int)a.Int64) >> shift);
        case VariantType.Int64:
          return new Variant(a.Int64 >> shift);
        case VariantType.Enum:
          return new Variant(a.EnumValue >> shift);
        case VariantType.UInt64:
          // Unsigned right shifts fill with zeros.
          return new Variant(a.UInt64 >> shift);
        case VariantType.Double:
          // The fraction is truncated toward zero first, so Double -2.5 >> 1 shifts -2 and gives
          // -1.
          return new Variant(((long)a.Double) >> shift);
        case VariantType.Float:
          return new Variant(((long)Variant.ToDouble(a.Float)) >> shift);
        case VariantType.Decimal:
          return new Variant(((long)a.Decimal) >> shift);
        case VariantType.String:
        {
          double bResult;
          if (!Variant.TryParseDouble(a.Str, out bResult))
            return Variant.InvalidFormatError_RightShift;
          return new Variant(((long)bResult) >> shift);
        }
        // Error operands become the right-shift argument error here as well.
        default:
          // Structure error
          return Variant.InvalidOperationArgumentError_RightShift;
      }
    }

    /// <summary>
    /// Returns unary minus data
    /// </summary>
    /// <param name="a"></param>
    /// <returns></returns>
    public static Variant operator -(Variant a)
    {
      switch (a.Type)
      {
        case VariantType.Error:
          // Errors propagate unchanged.
          return a;
        case VariantType.Null:
          // Negating Null gives Int32 zero.
          return Variant.Zero;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // Bool and Int32 results come out as Int64. Negating True gives 1, since True is stored
          // as -1.
          return new Variant(-(a.Int64));
        case VariantType.Enum:
          return new Variant(-(a.EnumValue));
        case VariantType.UInt64:
          // Negating a UInt64 yields a Double, since the negative result has no unsigned
          // representation.
          return new Variant(-((double)a.UInt64));

        case VariantType.Double:
          return new Variant(-(a.Double));
        case VariantType.Float:
          // Float results become Double after widening.
          return new Variant(-Variant.ToDouble(a.Float));
        case VariantType.Decimal:
          return new Variant(-(a.Decimal));
        case VariantType.String:
        {
          // Try convert string to double only now (not trying to negate the original string)
          double bResult;
          if (!Variant.TryParseDouble(a.Str, out bResult))
            return Variant.InvalidFormatError_UnaryMinus;
          // Text becomes a Double, so "5" gives -5.0.
          return new Variant(-(bResult));
        }
        case VariantType.TimeSpan:
          // TimeSpan negation throws OverflowException for TimeSpan.MinValue.
          return new Variant(-a.TimeSpan);
        // Date, Object and Array operands end in the default branch.
        default:
          // Structure error
          return Variant.InvalidOperationArgumentError_UnaryMinus;
      }
    }

    /// <summary>
    /// Returns +a
    /// </summary>
    /// <param name="a"></param>
    /// <returns></returns>
    public static Variant operator +(Variant a)
    {
      switch (a.Type)
      {
        case VariantType.Error:
          return a;
        case VariantType.Null:
          // +Null gives Int32 zero, the same as unary minus.
          return Variant.Zero;
        case VariantType.Bool:
          // Unary plus on a boolean yields an Int32, so +True gives -1.
          return new Variant((int)a.Int64);
        case VariantType.Enum:
          // Enums lose their enum type and become Int64.
          return new Variant(a.EnumValue);
        case VariantType.Int32:
        case VariantType.Int64:
        case VariantType.UInt64:
        case VariantType.Float:
        case VariantType.Double:
        case VariantType.Decimal:
        case VariantType.TimeSpan:
          // Numeric kinds and spans are returned unchanged and keep their kind.
          return a;
        case VariantType.String:
        {
          double bResult;
          if (Variant.TryParseDouble(a.Str, out bResult))
            return new Variant(bResult);
          // Text that cannot be parsed breaks out to the shared argument error below, because
          // unary plus has no format error. Date and Object operands end there too.
          break;
        }
      }

      // Structure error
      return Variant.InvalidOperationArgumentError_UnaryPlus;
    }

    /// <summary>
    /// Returns sum of two <see cref="Variant"/> objects
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant operator +(Variant a, Variant b)
    {
      // Binary addition. An Error on either side propagates unchanged, checking the left operand
      // first. Integer sums are unchecked, so long overflow wraps silently.
      switch (a.Type)
      {
        case VariantType.Error:
          return a;
        case VariantType.Null:
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Null + Null gives Int32 zero.
              return Variant.Zero;
            case VariantType.Bool:
              // Null + True gives Int64 -1.
              return new Variant(b.Int64);
            case VariantType.Int32:
            case VariantType.Int64:
            case VariantType.UInt64:
            case VariantType.Float:
            case VariantType.Double:
            case VariantType.Decimal:
            case VariantType.TimeSpan:
              // The right operand is returned as is and keeps its kind.
              return b;
            case VariantType.Enum:
              // Enums lose their enum type and become Int64.
              return new Variant(b.EnumValue);
            case VariantType.String:
            {
              double bResult;
              // Null + "3" adds numerically and gives Double 3.0. Unlike String + Null, no
              // concatenation happens.
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(bResult)
                : Variant.InvalidFormatError_Add;
            }
            default:
              return Variant.InvalidOperationArgumentError_Add;
          }
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // The result is always an Int64, so Int32 5 + Null becomes Int64 5.
              return new Variant(a.Int64);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Bool counts as -1 or 0, so True + True gives Int64 -2, and Int32 2 + True gives 1.
              return new Variant(a.Int64 + b.Int64);
            case VariantType.Enum:
              return new Variant(a.Int64 + b.EnumValue);
            case VariantType.UInt64:
              // Int64 plus UInt64 has no common integer type, so both are widened to double.
              // Precision is lost above 2^53.
              return new Variant((double)(a.Int64) + (double)(b.UInt64));
            case VariantType.Double:
              // long + double is computed in double.
              return new Variant(a.Int64 + b.Double);
            case VariantType.Float:
              return new Variant(a.Int64 + Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              // A long converts exactly to decimal. Decimal addition throws OverflowException on
              // overflow instead of wrapping.
              return new Variant((decimal)(a.Int64) + b.Decimal);
            case VariantType.String:
            {
              double bResult;
              // Numeric text is added, not concatenated, so Int32 1 + "2" gives Double 3.0.
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.Int64 + bResult)
                : Variant.InvalidFormatError_Add;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Add;
          }
        }
        case VariantType.Enum:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return new Variant(a.EnumValue);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // An enum plus an integer gives an Int64.
              return new Variant(a.EnumValue + b.Int64);
            case VariantType.Enum:
              return new Variant(a.EnumValue + b.EnumValue);
            case VariantType.UInt64:
              return new Variant((double)(a.EnumValue) + (double)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.EnumValue + b.Double);
            case VariantType.Float:
              return new Variant(a.EnumValue + Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant((decimal)(a.EnumValue) + b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.EnumValue + bResult)
                : Variant.InvalidFormatError_Add;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Add;
          }
        }
        case VariantType.UInt64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // UInt64 + Null keeps the UInt64 kind.
              return new Variant(a.UInt64);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Unsigned plus signed goes through double, as in the Int64 branch.
              return new Variant((double)(a.UInt64) + (double)(b.Int64));
            case VariantType.Enum:
              return new Variant((double)(a.UInt64) + (double)(b.EnumValue));
            case VariantType.UInt64:
              // UInt64 plus UInt64 stays unsigned and wraps on overflow.
              return new Variant(a.UInt64 + b.UInt64);
            case VariantType.Double:
              return new Variant((double)a.UInt64 + b.Double);
            case VariantType.Float:
              // ulong + double is evaluated in double.
              return new Variant(a.UInt64 + Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              // A ulong converts implicitly and exactly to decimal, and the sum is a Decimal.
              return new Variant(a.UInt64 + b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.UInt64 + bResult)
                : Variant.InvalidFormatError_Add;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Add;
          }
        }
        case VariantType.Double:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Double + Null returns the left operand unchanged.
              return a;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(a.Double + b.Int64);
            case VariantType.Enum:
              return new Variant(a.Double + b.EnumValue);
            case VariantType.UInt64:
              return new Variant(a.Double + b.UInt64);
            case VariantType.Double:
              return new Variant(a.Double + b.Double);
            case VariantType.Float:
              return new Variant(a.Double + Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              // The double converts to decimal rounded to 15 significant digits, so Double 0.1 +
              // Decimal 0.2 gives exactly Decimal 0.3.
              return new Variant((decimal)(a.Double) + b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.Double + bResult)
                : Variant.InvalidFormatError_Add;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Add;
          }
        }
        case VariantType.Float:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return a;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(Variant.ToDouble(a.Float) + b.Int64);
            case VariantType.Enum:
              return new Variant(Variant.ToDouble(a.Float) + b.EnumValue);
            case VariantType.UInt64:
              return new Variant(Variant.ToDouble(a.Float) + b.UInt64);
            case VariantType.Double:
              return new Variant(Variant.ToDouble(a.Float) + b.Double);
            case VariantType.Float:
              return new Variant(Variant.ToDouble(a.Float) + Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              // Float + Decimal gives a Decimal, with the float first rounded to seven significant
              // digits.
              return new Variant(Variant.ToDecimal(a.Float) + b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Variant.ToDouble(a.Float) + bResult)
                : Variant.InvalidFormatError_Add;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Add;
          }
        }
        case VariantType.Decimal:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return a;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Decimal results throw OverflowException when the sum leaves the decimal range.
              return new Variant(a.Decimal + (decimal)(b.Int64));
            case VariantType.Enum:
              return new Variant(a.Decimal + (decimal)(b.EnumValue));
            case VariantType.UInt64:
              return new Variant(a.Decimal + (decimal)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.Decimal + (decimal)(b.Double));
            case VariantType.Float:
              return new Variant(a.Decimal + Variant.ToDecimal(b.Float));
            case VariantType.Decimal:
              return new Variant(a.Decimal + b.Decimal);
            case VariantType.String:
            {
              decimal bResult;
              // Text is parsed as decimal so that Decimal arithmetic stays exact: Decimal 0.1 +
              // "0.2" gives Decimal 0.3.
              return Variant.TryParseDecimal(b.Str, out bResult)
                ? new Variant(a.Decimal + bResult)
                : Variant.InvalidFormatError_Add;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Add;
          }
        }
        case VariantType.TimeSpan:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return a;
            case VariantType.TimeSpan:
              // Span addition throws OverflowException past TimeSpan's range.
              return new Variant(a.TimeSpan + b.TimeSpan);
            default:
              // Spans add only to spans or Null. TimeSpan + Int32 returns the argument error.
              return Variant.InvalidOperationArgumentError_Add;
          }
        }
        case VariantType.Date:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.TimeSpan:
              // DateTime + TimeSpan throws ArgumentOutOfRangeException when the result leaves the
              // DateTime range. Date + Null has no case and returns the argument error.
              return new Variant(a.Date + b.TimeSpan);
            case VariantType.Date:
              // Date plus Date concatenates the two current-culture strings rather than adding.
              // Date plus String also concatenates.
              return new Variant(a.ToString() + b.ToString());
            case VariantType.String:
              // Date + text concatenates, formatting the date through DateToString with the
              // current culture.
              return new Variant(Variant.DateToString(a) + b.Str);
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Add;
          }
        }
        case VariantType.String:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            {
              // 255+1 = 256
              double bResult;
              return Variant.TryParseDouble(a.Str, out bResult)
                ? new Variant(bResult + b.Int64)
                : Variant.InvalidFormatError_Add;
            }
            case VariantType.Enum:
            {
              double bResult;
              return Variant.TryParseDouble(a.Str, out bResult)
                ? new Variant(bResult + b.EnumValue)
                : Variant.InvalidFormatError_Add;
            }
            case VariantType.UInt64:
            {
              double bResult;
              return Variant.TryParseDouble(a.Str, out bResult)
                ? new Variant(bResult + b.UInt64)
                : Variant.InvalidFormatError_Add;
            }
            case VariantType.Double:
            {
              double bResult;
              return Variant.TryParseDouble(a.Str, out bResult)
                ? new Variant(bResult + b.Double)
                : Variant.InvalidFormatError_Add;
            }
            case VariantType.Float:
            {
              double bResult;
              return Variant.TryParseDouble(a.Str, out bResult)
                ? new Variant(bResult + Variant.ToDouble(b.Float))
                : Variant.InvalidFormatError_Add;
            }
            case VariantType.Decimal:
            {
              decimal bResult;
              // Text + Decimal parses the text as decimal, so "0.1" + Decimal 0.2 gives Decimal
              // 0.3.
              return Variant.TryParseDecimal(a.Str, out bResult)
                ? new Variant(bResult + b.Decimal)
                : Variant.InvalidFormatError_Add;
            }
            case VariantType.Date:
              // Concatenation, with a midnight date printed in short-date form after the text.
              return new Variant(a.Str + Variant.DateToString(b));
            case VariantType.String:
              // Two strings always concatenate, even when both are numeric, so "1" + "2" gives
              // "12".
              return new Variant(a.Str + b.Str);
            default:
              // For remaining types, such as Null, the other operand's ToString is appended. Null
              // therefore appends nothing.
              return new Variant(a.Str + b);
          }
        }
        // Object and Array left operands end here.
        default:
          // Structure error
          return Variant.InvalidOperationArgumentError_Add;
      }
    }

    /// <summary>
    /// Figures date string out and formats appropriately
    /// </summary>
    /// <param name="variant"></param>
    /// <param name="culture"></param>
    /// <returns></returns>
    public static string DateToString(Variant variant, CultureInfo culture = null)
    {
      // Dates with no time part are formatted as the short date ("d"). For example, 2000-01-31
      // 00:00 prints without "00:00:00".
      if (culture == null)
      {
        // Defaulting to the current culture matches what ToString() uses.
        culture = CultureInfo.CurrentCulture;
      }

      if (variant.Type != VariantType.Date)
      {
        // Anything other than a Date is formatted by the ordinary ToString.
        return variant.ToString(culture);
      }

      // We need to remove the time from the date string for the default case.
      if (variant.Date.TimeOfDay.Ticks != 0)
      {
        // A date with a time of day keeps the provider's general form, with both date and time.
        return variant.ToString(culture);
      }

      // Only exact midnight reaches the short-date pattern. One tick past midnight keeps the full
      // form.
      return variant.ToString("d", culture);
    }

    /// <summary>
    /// Returns sum of the two values
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant operator +(Variant a, long b)
    {
      // Adds a long directly, without wrapping it in a Variant. Unlike the Variant overload, an
      // Error operand yields InvalidOperationArgumentError_Add here rather than propagating.
      switch (a.Type)
      {
        case VariantType.Null:
          // Null + 5 gives Int64 5.
          return new Variant(b);
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // The result is always an Int64 and wraps silently on overflow.
          return new Variant(a.Int64 + b);
        case VariantType.Enum:
          return new Variant(a.EnumValue + b);
        case VariantType.UInt64:
          // An unsigned left operand is added in double.
          return new Variant((double)a.UInt64 + (double)b);
        case VariantType.Double:
          return new Variant(a.Double + b);
        case VariantType.Float:
          return new Variant(Variant.ToDouble(a.Float) + b);
        case VariantType.Decimal:
          // The long converts implicitly to decimal.
          return new Variant(a.Decimal + b);
        case VariantType.String:
        {
          double bResult;
          // Numeric text gives a Double.
          return Variant.TryParseDouble(a.Str, out bResult)
            ? new Variant(bResult + b)
            : Variant.InvalidFormatError_Add;
        }
        default:
          // TimeSpan, Date, Object and Array operands also get the Add argument error.
          return Variant.InvalidOperationArgumentError_Add;
      }
    }

    /// <summary>
    /// Returns difference between the two values
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant operator -(Variant a, Variant b)
    {
      // Binary subtraction. It follows the same promotion rules as addition: mixed signed and
      // unsigned goes to double, and Int64 subtraction wraps silently.
      switch (a.Type)
      {
        case VariantType.Error:
          return a;
        case VariantType.Null:
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Null - Null gives Int32 zero.
              return Variant.Zero;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Null - True gives Int64 1, since True is -1.
              return new Variant(-b.Int64);
            case VariantType.Enum:
              return new Variant(-b.EnumValue);
            case VariantType.UInt64:
              // Negated through double, because the negated unsigned value cannot stay unsigned.
              return new Variant(-((double)(b.UInt64)));
            case VariantType.Double:
              return new Variant(-b.Double);
            case VariantType.Float:
              return new Variant(-Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant(-b.Decimal);
            case VariantType.TimeSpan:
              // Null minus a span negates it. TimeSpan.MinValue throws OverflowException.
              return new Variant(-b.TimeSpan);
            case VariantType.String:
            {
              double bResult;
              // Null - "3" gives Double -3.0.
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(-bResult)
                : Variant.InvalidFormatError_Subtract;
            }
            default:
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Int32 5 - Null gives Int64 5.
              return new Variant(a.Int64);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Int64 5 - True computes 5 - (-1) and gives 6.
              return new Variant(a.Int64 - b.Int64);
            case VariantType.Enum:
              return new Variant(a.Int64 - b.EnumValue);
            case VariantType.UInt64:
              return new Variant((double)(a.Int64) - (double)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.Int64 - b.Double);
            case VariantType.Float:
              return new Variant(a.Int64 - Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              // Decimal subtraction throws OverflowException instead of wrapping.
              return new Variant((decimal)(a.Int64) - b.Decimal);
            case VariantType.String:
            {
              double bResult;
              // The text subtrahend is parsed as double, so 10 - "2.5" gives Double 7.5.
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.Int64 - bResult)
                : Variant.InvalidFormatError_Subtract;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        }
        case VariantType.Enum:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return new Variant(a.EnumValue);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(a.EnumValue - b.Int64);
            case VariantType.Enum:
              return new Variant(a.EnumValue - b.EnumValue);
            case VariantType.UInt64:
              return new Variant((double)(a.EnumValue) - (double)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.EnumValue - b.Double);
            case VariantType.Float:
              return new Variant(a.EnumValue - Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant((decimal)(a.EnumValue) - b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.EnumValue - bResult)
                : Variant.InvalidFormatError_Subtract;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        }
        case VariantType.UInt64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // UInt64 - Null keeps the UInt64 kind.
              return new Variant(a.UInt64);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Unsigned minus signed goes through double, so UInt64 1 - Int64 2 gives Double
              // -1.0.
              return new Variant((double)(a.UInt64) - (double)(b.Int64));
            case VariantType.Enum:
              return new Variant((double)(a.UInt64) - (double)(b.EnumValue));
            case VariantType.UInt64:
              // UInt64 minus a larger UInt64 wraps to a huge unsigned value, for example 1 - 2 =
              // 18446744073709551615.
              return new Variant(a.UInt64 - b.UInt64);
            case VariantType.Double:
              // ulong minus double is computed in double.
              return new Variant(a.UInt64 - b.Double);
            case VariantType.Float:
              return new Variant(a.UInt64 - Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant((decimal)(a.UInt64) - b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.UInt64 - bResult)
                : Variant.InvalidFormatError_Subtract;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        }
        case VariantType.Double:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return a;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(a.Double - b.Int64);
            case VariantType.Enum:
              return new Variant(a.Double - b.EnumValue);
            case VariantType.UInt64:
              return new Variant(a.Double - b.UInt64);
            case VariantType.Double:
              return new Variant(a.Double - b.Double);
            case VariantType.Float:
              return new Variant(a.Double - Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant((decimal)(a.Double) - b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.Double - bResult)
                : Variant.InvalidFormatError_Subtract;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        }
        case VariantType.Float:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return a;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(Variant.ToDouble(a.Float) - b.Int64);
            case VariantType.Enum:
              return new Variant(Variant.ToDouble(a.Float) - b.EnumValue);
            case VariantType.UInt64:
              return new Variant(Variant.ToDouble(a.Float) - b.UInt64);
            case VariantType.Double:
              return new Variant(Variant.ToDouble(a.Float) - b.Double);
            case VariantType.Float:
              return new Variant(Variant.ToDouble(a.Float) - Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant(Variant.ToDecimal(a.Float) - b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Variant.ToDouble(a.Float) - bResult)
                : Variant.InvalidFormatError_Subtract;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        }
        case VariantType.Decimal:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Decimal - Null returns the left operand.
              return a;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(a.Decimal - (decimal)(b.Int64));
            case VariantType.Enum:
              return new Variant(a.Decimal - (decimal)(b.EnumValue));
            case VariantType.UInt64:
              return new Variant(a.Decimal - (decimal)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.Decimal - (decimal)(b.Double));
            case VariantType.Float:
              return new Variant(a.Decimal - Variant.ToDecimal(b.Float));
            case VariantType.Decimal:
              return new Variant(a.Decimal - b.Decimal);
            case VariantType.String:
            {
              decimal bResult;
              // The text subtrahend is parsed as decimal, which keeps Decimal arithmetic exact.
              return Variant.TryParseDecimal(b.Str, out bResult)
                ? new Variant(a.Decimal - bResult)
                : Variant.InvalidFormatError_Subtract;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        }
        case VariantType.TimeSpan:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return a;
            case VariantType.TimeSpan:
              // Span subtraction throws OverflowException past TimeSpan's range.
              return new Variant(a.TimeSpan - b.TimeSpan);
            case VariantType.String:
              // ParseTimeSpan throws FormatException on unparsable text instead of returning an
              // error variant.
              return new Variant(a.TimeSpan - b.ParseTimeSpan());
            default:
              // Spans subtract only spans, text or Null.
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        }
        case VariantType.Date:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Date - Null returns the date unchanged, while Date + Null returns the argument
              // error.
              return a;
            case VariantType.TimeSpan:
              // Throws ArgumentOutOfRangeException when the result falls before MinValue.
              return new Variant(a.Date - b.TimeSpan);
            case VariantType.Date:
              // Date minus Date yields a TimeSpan variant.
              return new Variant(a.Date - b.Date);
            // Dates subtract only spans and dates, and text is not parsed here.
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        }
        case VariantType.String:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
            {
              double aResult;
              // "5" - Null gives Double 5.0. Text that cannot be parsed gives the format error.
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult - 0)
                : Variant.InvalidFormatError_Subtract;
            }
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult - b.Int64)
                : Variant.InvalidFormatError_Subtract;
            }
            case VariantType.Enum:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult - b.EnumValue)
                : Variant.InvalidFormatError_Subtract;
            }
            case VariantType.UInt64:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult - b.UInt64)
                : Variant.InvalidFormatError_Subtract;
            }
            case VariantType.Double:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult - b.Double)
                : Variant.InvalidFormatError_Subtract;
            }
            case VariantType.Float:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult - Variant.ToDouble(b.Float))
                : Variant.InvalidFormatError_Subtract;
            }
            case VariantType.Decimal:
            {
              decimal aResult;
              // "0.3" - Decimal 0.1 parses the text as decimal and gives Decimal 0.2.
              return Variant.TryParseDecimal(a.Str, out aResult)
                ? new Variant(aResult - b.Decimal)
                : Variant.InvalidFormatError_Subtract;
            }
            case VariantType.String:
            {
              double aResult;
              // Both strings must parse, so "10" - "4" gives Double 6.0, while + on the same two
              // strings concatenates.
              if (Variant.TryParseDouble(a.Str, out aResult))
              {
                double bResult;
                if (Variant.TryParseDouble(b.Str, out bResult))
                {
                  return new Variant(aResult - bResult);
                }
              }
              // If either side fails to parse, the result is the format error.
              return Variant.InvalidFormatError_Subtract;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Subtract;
          }
        }
        default:
          // Structure error
          return Variant.InvalidOperationArgumentError_Subtract;
      }
    }

    /// <summary>
    /// Returns multiplication of the both values
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant operator *(Variant a, Variant b)
    {
      // Multiplication. A Null operand gives Int32 zero for any numeric partner. Integer products
      // wrap silently on overflow.
      switch (a.Type)
      {
        case VariantType.Error:
          return a;
        case VariantType.Null:
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            case VariantType.UInt64:
            case VariantType.Enum:
            case VariantType.Float:
            case VariantType.Double:
            case VariantType.Decimal:
              return Variant.Zero;
            case VariantType.String:
            {
              double bResult;
              // Null * "3" gives Double 0.0, and negative text gives negative zero. Unparsable
              // text returns the argument error, because Multiply has no format error.
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(0.0 * bResult)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            default:
              return Variant.InvalidOperationArgumentError_Multiply;
          }
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.Zero;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // True * 3 gives Int64 -3.
              return new Variant(a.Int64 * b.Int64);
            case VariantType.Enum:
              return new Variant(a.Int64 * b.EnumValue);
            case VariantType.UInt64:
              // Signed times unsigned goes through double.
              return new Variant((double)(a.Int64) * (double)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.Int64 * b.Double);
            case VariantType.Float:
              return new Variant(a.Int64 * Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              // Decimal multiplication throws OverflowException on overflow.
              return new Variant((decimal)(a.Int64) * b.Decimal);
            case VariantType.String:
            {
              double bResult;
              // Int64 2 * "1.5" gives Double 3.0.
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.Int64 * bResult)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Multiply;
          }
        }
        case VariantType.Enum:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.Zero;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(a.EnumValue * b.Int64);
            case VariantType.Enum:
              return new Variant(a.EnumValue * b.EnumValue);
            case VariantType.UInt64:
              return new Variant((double)(a.EnumValue) * (double)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.EnumValue * b.Double);
            case VariantType.Float:
              return new Variant(a.EnumValue * Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant((decimal)(a.EnumValue) * b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.EnumValue * bResult)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Multiply;
          }
        }
        case VariantType.UInt64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.Zero;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant((double)(a.UInt64) * (double)(b.Int64));
            case VariantType.Enum:
              return new Variant((double)(a.UInt64) * (double)(b.EnumValue));
            case VariantType.UInt64:
              // Two UInt64 operands keep the unsigned kind.
              return new Variant(a.UInt64 * b.UInt64);
            case VariantType.Double:
              return new Variant(a.UInt64 * b.Double);
            case VariantType.Float:
              return new Variant(a.UInt64 * Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant((decimal)(a.UInt64) * b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.UInt64 * bResult)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Multiply;
          }
        }
        case VariantType.Double:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.Zero;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(a.Double * b.Int64);
            case VariantType.Enum:
              return new Variant(a.Double * b.EnumValue);
            case VariantType.UInt64:
              return new Variant(a.Double * b.UInt64);
            case VariantType.Double:
              return new Variant(a.Double * b.Double);
            case VariantType.Float:
              return new Variant(a.Double * Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant((decimal)(a.Double) * b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.Double * bResult)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Multiply;
          }
        }
        case VariantType.Float:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.Zero;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(Variant.ToDouble(a.Float) * b.Int64);
            case VariantType.Enum:
              return new Variant(Variant.ToDouble(a.Float) * b.EnumValue);
            case VariantType.UInt64:
              return new Variant(Variant.ToDouble(a.Float) * b.UInt64);
            case VariantType.Double:
              return new Variant(Variant.ToDouble(a.Float) * b.Double);
            case VariantType.Float:
              return new Variant(Variant.ToDouble(a.Float) * Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return new Variant(Variant.ToDecimal(a.Float) * b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Variant.ToDouble(a.Float) * bResult)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Multiply;
          }
        }
        case VariantType.Decimal:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.Zero;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(a.Decimal * (decimal)(b.Int64));
            case VariantType.Enum:
              return new Variant(a.Decimal * (decimal)(b.EnumValue));
            case VariantType.UInt64:
              return new Variant(a.Decimal * (decimal)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.Decimal * (decimal)(b.Double));
            case VariantType.Float:
              return new Variant(a.Decimal * Variant.ToDecimal(b.Float));
            case VariantType.Decimal:
              return new Variant(a.Decimal * b.Decimal);
            case VariantType.String:
            {
              decimal bResult;
              // The text is parsed as decimal, so Decimal 1.1 * "3" gives exactly Decimal 3.3.
              return Variant.TryParseDecimal(b.Str, out bResult)
                ? new Variant(a.Decimal * bResult)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Multiply;
          }
        }
        case VariantType.String:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult * 0)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult * b.Int64)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            case VariantType.Enum:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult * b.EnumValue)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            case VariantType.UInt64:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult * b.UInt64)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            case VariantType.Double:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult * b.Double)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            case VariantType.Float:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult * Variant.ToDouble(b.Float))
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            case VariantType.Decimal:
            {
              decimal aResult;
              return Variant.TryParseDecimal(a.Str, out aResult)
                ? new Variant(aResult * b.Decimal)
                : Variant.InvalidOperationArgumentError_Multiply;
            }
            case VariantType.String:
            {
              double aResult;
              if (Variant.TryParseDouble(a.Str, out aResult))
              {
                double bResult;
                // Both strings must parse, so "2" * "3" gives Double 6.0.
                if (Variant.TryParseDouble(b.Str, out bResult))
                {
                  return new Variant(aResult * bResult);
                }
              }
              // Any parse failure gives the argument error.
              return Variant.InvalidOperationArgumentError_Multiply;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Multiply;
          }
        }
        default:
          // Structure error
          return Variant.InvalidOperationArgumentError_Multiply;
      }
    }

    /// <summary>
    /// Returns division of the both values
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant operator /(Variant a, Variant b)
    {
      // Division. Integer operands are always divided as doubles, so 7/2 gives 3.5 and x/0 gives
      // Infinity or NaN, not an error. Decimal dividends, and integer dividends over a Decimal
      // divisor, instead return an error on a zero divisor.
      switch (a.Type)
      {
        case VariantType.Error:
          return a;
        case VariantType.Null:
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Null / Null is 0.0 / 0.0, which gives NaN.
              return new Variant(double.NaN);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Null / 0 gives NaN, and Null / 4 gives 0.0.
              return new Variant(0.0 / b.Int64);
            case VariantType.Enum:
              return new Variant(0.0 / b.EnumValue);
            case VariantType.UInt64:
              return new Variant(0.0 / b.UInt64);
            case VariantType.Double:
              return new Variant(0.0 / b.Double);
            case VariantType.Float:
              return new Variant(0.0 / Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              // Decimal zero divided by a Decimal zero throws DivideByZeroException here, rather
              // than returning an error.
              return new Variant(decimal.Zero / b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(0.0 / bResult)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            default:
              return Variant.InvalidOperationArgumentError_Divide;
          }
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Null acts as 0, so this is a division by zero and yields Infinity or NaN.
              return new Variant(a.Int64 / 0.0);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // True / 2 gives Double -0.5, since True is -1.
              return new Variant((double)(a.Int64) / (double)(b.Int64));
            case VariantType.Enum:
              return new Variant((double)(a.Int64) / (double)(b.EnumValue));
            case VariantType.UInt64:
              return new Variant((double)(a.Int64) / (double)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.Int64 / b.Double);
            case VariantType.Float:
              // A long divided by a float is evaluated in single precision, so this branch returns
              // a Float variant.
              return new Variant(a.Int64 / b.Float);
            case VariantType.Decimal:
              // A zero Decimal divisor returns the error. Otherwise the long converts exactly to
              // decimal.
              return ((b.Decimal != decimal.Zero) ? new Variant((decimal)(a.Int64) / b.Decimal)
                : Variant.InvalidOperationArgumentError_Divide);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.Int64 / bResult)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Divide;
          }
        }
        case VariantType.Enum:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Enum / Null divides by 0.0, so a positive enum value gives Infinity.
              return new Variant(a.EnumValue / 0.0);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant((double)(a.EnumValue) / (double)(b.Int64));
            case VariantType.Enum:
              return new Variant((double)(a.EnumValue) / (double)(b.EnumValue));
            case VariantType.UInt64:
              return new Variant((double)(a.EnumValue) / (double)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.EnumValue / b.Double);
            case VariantType.Float:
              return new Variant(a.EnumValue / Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return ((b.Decimal != decimal.Zero) ? new Variant((decimal)(a.EnumValue) / b.Decimal)
                : Variant.InvalidOperationArgumentError_Divide);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.EnumValue / bResult)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Divide;
          }
        }
        case VariantType.UInt64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return new Variant(a.UInt64 / 0.0);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant((double)(a.UInt64) / (double)(b.Int64));
            case VariantType.Enum:
              return new Variant((double)(a.UInt64) / (double)(b.EnumValue));
            case VariantType.UInt64:
              // Two UInt64 operands still divide in double, so 7 / 2 gives 3.5.
              return new Variant((double)(a.UInt64) / (double)(b.UInt64));
            case VariantType.Double:
              return new Variant(a.UInt64 / b.Double);
            case VariantType.Float:
              return new Variant(a.UInt64 / Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              return ((b.Decimal != decimal.Zero) ? new Variant((decimal)(a.UInt64) / b.Decimal)
                : Variant.InvalidOperationArgumentError_Divide);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.UInt64 / bResult)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Divide;
          }
        }
        case VariantType.Double:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Double / Null gives Infinity, -Infinity or NaN, depending on the dividend.
              return new Variant(a.Double / 0.0);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(a.Double / b.Int64);
            case VariantType.Enum:
              return new Variant(a.Double / b.EnumValue);
            case VariantType.UInt64:
              return new Variant(a.Double / b.UInt64);
            case VariantType.Double:
              return new Variant(a.Double / b.Double);
            case VariantType.Float:
              return new Variant(a.Double / Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              // The double converts to decimal before the division. A zero Decimal divisor throws
              // DivideByZeroException in this branch.
              return new Variant((decimal)(a.Double) / b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(a.Double / bResult)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Divide;
          }
        }
        case VariantType.Float:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return new Variant(Variant.ToDouble(a.Float) / 0.0);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(Variant.ToDouble(a.Float) / b.Int64);
            case VariantType.Enum:
              return new Variant(Variant.ToDouble(a.Float) / b.EnumValue);
            case VariantType.UInt64:
              return new Variant(Variant.ToDouble(a.Float) / b.UInt64);
            case VariantType.Double:
              return new Variant(Variant.ToDouble(a.Float) / b.Double);
            case VariantType.Float:
              return new Variant(Variant.ToDouble(a.Float) / Variant.ToDouble(b.Float));
            case VariantType.Decimal:
              // The same holds for a Float dividend: a zero Decimal divisor throws
              // DivideByZeroException.
              return new Variant(Variant.ToDecimal(a.Float) / b.Decimal);
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Variant.ToDouble(a.Float) / bResult)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Divide;
          }
        }
        case VariantType.Decimal:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Null counts as a zero divisor for a Decimal dividend and returns the error.
              return Variant.InvalidOperationArgumentError_Divide;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Checked for zero first, then the long converts implicitly to decimal for the
              // division.
              return ((b.Int64 != 0) ? new Variant(a.Decimal / b.Int64)
                : Variant.InvalidOperationArgumentError_Divide);
            case VariantType.Enum:
            {
              var bEnumValue = b.EnumValue;
              // The enum value is read once and used for both the check and the division.
              return ((bEnumValue != 0) ? (new Variant(a.Decimal / bEnumValue))
                : Variant.InvalidOperationArgumentError_Divide);
            }
            case VariantType.UInt64:
              return ((b.UInt64 != 0UL) ? new Variant(a.Decimal / (decimal)(b.UInt64))
                : Variant.InvalidOperationArgumentError_Divide);
            case VariantType.Double:
              // A nonzero double still has to convert to decimal. A NaN or very large divisor
              // throws OverflowException in that conversion.
              return ((b.Double != 0.0) ? new Variant(a.Decimal / (decimal)(b.Double))
                : Variant.InvalidOperationArgumentError_Divide);
            case VariantType.Float:

              // The float converts to decimal for the check and again for the division. Tiny
              // floats such as 1e-30f round to decimal zero and return the error.
              return ((Variant.ToDecimal(b.Float) != decimal.Zero) ? new Variant(a.Decimal / Variant.ToDecimal(b.Float))
                : Variant.InvalidOperationArgumentError_Divide);
            case VariantType.Decimal:
              return ((b.Decimal != decimal.Zero) ? new Variant(a.Decimal / b.Decimal)
                : Variant.InvalidOperationArgumentError_Divide);
            case VariantType.String:
            {
              decimal bResult;
              if (Variant.TryParseDecimal(b.Str, out bResult))
                return ((bResult != decimal.Zero) ? new Variant(a.Decimal / bResult)
                  : Variant.InvalidOperationArgumentError_Divide);
              // Text that cannot be parsed leaves the switch and reaches the shared error below.
              break;
            }
          }
          // Reached by Null, Error-free unsupported types and unparsable strings. All of these
          // collapse into the generic divide error.
          return Variant.InvalidOperationArgumentError_Divide;
        }
        case VariantType.String:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
            {
              double aResult;
              // "6" / Null divides by 0.0 and gives Infinity.
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult / 0.0)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult / b.Int64)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            case VariantType.Enum:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult / b.EnumValue)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            case VariantType.UInt64:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult / b.UInt64)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            case VariantType.Double:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult / b.Double)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            case VariantType.Float:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(aResult / Variant.ToDouble(b.Float))
                : Variant.InvalidOperationArgumentError_Divide;
            }
            case VariantType.Decimal:
            {
              decimal aResult;
              // A zero Decimal divisor throws DivideByZeroException here, rather than returning
              // the error.
              return Variant.TryParseDecimal(a.Str, out aResult)
                ? new Variant(aResult / b.Decimal)
                : Variant.InvalidOperationArgumentError_Divide;
            }
            case VariantType.String:
            {
              double aResult;
              // Both strings must parse, so "1" / "0" gives Infinity.
              if (Variant.TryParseDouble(a.Str, out aResult))
              {
                double bResult;
                if (Variant.TryParseDouble(b.Str, out bResult))
                {
                  return new Variant(aResult / bResult);
                }
              }
              return Variant.InvalidOperationArgumentError_Divide;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Divide;
          }
        }
        default:
          // Structure error
          return Variant.InvalidOperationArgumentError_Divide;
      }
    }

    /// <summary>
    /// Returns division of the both values
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant operator /(Variant a, double b)
    {
      // Divides by a raw double. An Error operand does not propagate here; it becomes
      // InvalidOperationArgumentError_Divide.
      switch (a.Type)
      {
        case VariantType.Null:
          // Null divided by any double, including zero, gives Int32 zero.
          return Variant.Zero;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // Integers divide in double, so True / 2.0 gives -0.5.
          return new Variant(a.Int64 / b);
        case VariantType.Enum:
          return new Variant(a.EnumValue / b);
        case VariantType.UInt64:
          return new Variant(a.UInt64 / b);
        case VariantType.Double:
          return new Variant(a.Double / b);
        case VariantType.Float:
          return new Variant(Variant.ToDouble(a.Float) / b);
        case VariantType.Decimal:
          // (decimal)b throws OverflowException for NaN or infinity, and a zero b throws
          // DivideByZeroException.
          return new Variant(a.Decimal / (decimal)b);
        case VariantType.String:
        {
          double aResult;
          return Variant.TryParseDouble(a.Str, out aResult)
            ? new Variant(aResult / b)
            : Variant.InvalidOperationArgumentError_Divide;
        }
        default:
          // Structure error
          return Variant.InvalidOperationArgumentError_Divide;
      }
    }

    /// <summary>
    /// Mods the two values together
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant operator %(Variant a, Variant b)
    {
      // Remainder. Zero divisors and Null divisors return an error. Exceptions are the
      // Int64-by-Double and Int64-by-Float cases, which follow IEEE and give NaN.
      switch (a.Type)
      {
        case VariantType.Error:
          return a;
        case VariantType.Null:
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              // Null % Null counts as a zero divisor.
              return Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Bool:
              // Null % True gives Int32 zero, while Null % False has a zero divisor and returns
              // the error.
              if (b.Int64 != 0)
                return Variant.Zero;
              return Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Int32:
            case VariantType.Int64:
            case VariantType.UInt64:
            case VariantType.Enum:
            case VariantType.Float:
            case VariantType.Double:
            case VariantType.Decimal:
              // For these divisor kinds, the result is Int32 zero without reading the divisor's
              // value.
              return Variant.Zero;
            case VariantType.String:
            {
              double bResult;
              // Null % "3" gives Double 0.0. Zero or unparsable text returns the error.
              return Variant.TryParseDouble(b.Str, out bResult)
                ? (bResult != 0.0 ? new Variant(0.0) : Variant.InvalidOperationArgumentError_Modulus)
                : Variant.InvalidOperationArgumentError_Modulus;
            }
          }
          // Reached only when the Null dividend meets a type with no case, such as Date. Falls
          // through to the shared error at the end.
          break;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // The sign follows the dividend, so -7 % 3 gives Int64 -1, and 7 % True (-1) gives
              // 0.
              return ((b.Int64 == 0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.Int64 % b.Int64));
            case VariantType.Enum:
            {
              // The enum divisor is read once for both the zero check and the remainder.
              long bEnumValue = b.EnumValue;
              return ((bEnumValue == 0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.Int64 % bEnumValue));
            }
            case VariantType.UInt64:
              return ((b.UInt64 == 0UL)
                ? Variant.InvalidOperationArgumentError_Modulus
                : new Variant((double)(a.Int64) % (double)(b.UInt64)));
            case VariantType.Double:
              return new Variant(a.Int64 % b.Double);
            case VariantType.Float:
              return new Variant(a.Int64 % Variant.ToDouble(b.Float));
            case VariantType.Decimal:

              // The remainder is taken in decimal after the long converts exactly.
              return ((b.Decimal == decimal.Zero)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant((decimal)(a.Int64) % b.Decimal));
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? (bResult == 0.0)
                  ? Variant.InvalidOperationArgumentError_Modulus
                  : new Variant(a.Int64 % bResult)
                : Variant.InvalidOperationArgumentError_Modulus;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Modulus;
          }
        }
        case VariantType.Enum:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return ((b.Int64 == 0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.EnumValue % b.Int64));
            case VariantType.Enum:
            {
              long bEnumValue = b.EnumValue;
              return ((bEnumValue == 0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.EnumValue % bEnumValue));
            }
            case VariantType.UInt64:
              return ((b.UInt64 == 0UL)
                ? Variant.InvalidOperationArgumentError_Modulus
                : new Variant((double)(a.EnumValue) % (double)(b.UInt64)));
            case VariantType.Double:
              return ((b.Double == 0.0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.EnumValue % b.Double));
            case VariantType.Float:
              return ((Variant.ToDouble(b.Float) == 0.0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.EnumValue % Variant.ToDouble(b.Float)));
            case VariantType.Decimal:

              return ((b.Decimal == decimal.Zero)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant((decimal)(a.EnumValue) % b.Decimal));
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? (bResult == 0.0)
                  ? Variant.InvalidOperationArgumentError_Modulus
                  : new Variant(a.EnumValue % bResult)
                : Variant.InvalidOperationArgumentError_Modulus;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Modulus;
          }
        }
        case VariantType.UInt64:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // UInt64 against a signed divisor works in double.
              return ((b.Int64 == 0)
                ? Variant.InvalidOperationArgumentError_Modulus
                : new Variant((double)(a.UInt64) % (double)(b.Int64)));
            case VariantType.Enum:
              return ((b.EnumValue == 0)
                ? Variant.InvalidOperationArgumentError_Modulus
                : new Variant((double)(a.UInt64) % (double)(b.EnumValue)));
            case VariantType.UInt64:
              // Two UInt64 operands keep the unsigned kind.
              return ((b.UInt64 == 0UL)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.UInt64 % b.UInt64));
            case VariantType.Double:
              return ((b.Double == 0.0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.UInt64 % b.Double));
            case VariantType.Float:
              return ((Variant.ToDouble(b.Float) == 0.0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.UInt64 % Variant.ToDouble(b.Float)));
            case VariantType.Decimal:
              return ((b.Decimal == decimal.Zero)
                ? Variant.InvalidOperationArgumentError_Modulus
                : new Variant((decimal)(a.UInt64) % b.Decimal));
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? (bResult == 0.0)
                  ? Variant.InvalidOperationArgumentError_Modulus
                  : new Variant(a.UInt64 % bResult)
                : Variant.InvalidOperationArgumentError_Modulus;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Modulus;
          }
        }
        case VariantType.Double:
        {
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Double 7.5 % 2 gives 1.5, and the sign follows the dividend.
              return ((b.Int64 == 0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.Double % b.Int64));
            case VariantType.Enum:
              return ((b.EnumValue == 0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.Double % b.EnumValue));
            case VariantType.UInt64:
              return ((b.UInt64 == 0UL)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.Double % b.UInt64));
            case VariantType.Double:
              return ((b.Double == 0.0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.Double % b.Double));
            case VariantType.Float:
              return ((Variant.ToDouble(b.Float) == 0.0)
                ? Variant.InvalidOperationArgumentError_Modulus : new Variant(a.Double % Variant.ToDouble(b.Float)));
            case VariantType.Decimal:
              return ((b.Decimal == decimal.Zero)
                ? Variant.InvalidOperationArgumentError_Modulus
                : new Variant((decimal)(a.Double) % b.Decimal));
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? (bResult == 0.0)
                  ? Variant.InvalidOperationArgumentError_Modulus
                  : new Variant(a.Double % bResult)
                : Variant.InvalidOperationArgumentError_Modulus;
            }
            default:
              // Structure error
              return Variant.InvalidOperationArgumentError_Modulus;
          }
        }
        case VariantType.Float:
          switch (b.Type)
          {

            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return
                b.Int64 != 0
                  ? new Variant(Variant.ToDouble(a.Float) % b.Int64)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Enum:
              return
                b.EnumValue != 0
                  ? new Variant(Variant.ToDouble(a.Float) % b.EnumValue)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.UInt64:
              return
                b.UInt64 != 0UL
                  ? new Variant(Variant.ToDouble(a.Float) % b.UInt64)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Double:
              return
                b.Double != 0d
                  ? new Variant(Variant.ToDouble(a.Float) % b.Double)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Float:
              double b2 = Variant.ToDouble(b.Float);
              return
                b2 != 0d ? new Variant(Variant.ToDouble(a.Float) % b2)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Decimal:
              return
                b.Decimal != decimal.Zero
                  ? new Variant(Variant.ToDecimal(a.Float) % b.Decimal)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? bResult != 0d
                  ? new Variant(Variant.ToDouble(a.Float) % bResult)
                  : Variant.InvalidOperationArgumentError_Modulus
                : Variant.InvalidOperationArgumentError_Modulus;

            }
          }
          // A Float dividend with an unsupported divisor, such as a Date, falls through to the
          // shared error.
          break;
        case VariantType.Decimal:
          switch (b.Type)
          {
            case VariantType.Error:
              return b;
            case VariantType.Null:
              return Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Decimal % long stays Decimal, so 7.5 % 2 gives 1.5.
              return
                b.Int64 != 0
                  ? new Variant(a.Decimal % b.Int64)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Enum:
              return
                b.EnumValue != 0
                  ? new Variant(a.Decimal % b.EnumValue)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.UInt64:
              return
                b.UInt64 != 0UL
                  ? new Variant(a.Decimal % b.UInt64)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Double:
              return
                b.Double != 0d
                  ? new Variant(a.Decimal % (decimal)b.Double)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Float:
              decimal b2 = Variant.ToDecimal(b.Float);
              return
                b2 != decimal.Zero ? new Variant(a.Decimal % b2)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.Decimal:
              return
                b.Decimal != decimal.Zero
                  ? new Variant(a.Decimal % b.Decimal)
                  : Variant.InvalidOperationArgumentError_Modulus;
            case VariantType.String:
            {
              decimal bResult;
              return Variant.TryParseDecimal(b.Str, out bResult)
                ? bResult != 0m
                  ? new Variant(a.Decimal % bResult)
                  : Variant.InvalidOperationArgumentError_Modulus
                : Variant.InvalidOperationArgumentError_Modulus;

            }
          }
          break;
      case VariantType.String:
      {
        switch (b.Type)
        {
          case VariantType.Error:
            return b;
          case VariantType.Null:
            return Variant.InvalidOperationArgumentError_Modulus;
          case VariantType.Bool:
          case VariantType.Int32:
          case VariantType.Int64:
          {
            double aResult;
            // "7" % 2 gives Double 1.0.
            return Variant.TryParseDouble(a.Str, out aResult)
              ? b.Int64 != 0
                ? new Variant(aResult % b.Int64)
                : Variant.InvalidOperationArgumentError_Modulus
              : Variant.InvalidOperationArgumentError_Modulus;
          }
          case VariantType.Enum:
          {
            double aResult;
            return Variant.TryParseDouble(a.Str, out aResult)
              ? b.EnumValue != 0
                ? new Variant(aResult % b.EnumValue)
                : Variant.InvalidOperationArgumentError_Modulus
              : Variant.InvalidOperationArgumentError_Modulus;
          }
          case VariantType.UInt64:
          {
            double aResult;
            return Variant.TryParseDouble(a.Str, out aResult)
              ? b.UInt64 != 0UL
                ? new Variant(aResult % b.UInt64)
                : Variant.InvalidOperationArgumentError_Modulus
              : Variant.InvalidOperationArgumentError_Modulus;
          }
          case VariantType.Double:
          {
            double aResult;
            return Variant.TryParseDouble(a.Str, out aResult)
              ? b.Double != 0d
                ? new Variant(aResult % b.Double)
                : Variant.InvalidOperationArgumentError_Modulus
              : Variant.InvalidOperationArgumentError_Modulus;
          }
          case VariantType.Float:
          {
            double aResult;
            if (!Variant.TryParseDouble(a.Str, out aResult))
              return Variant.InvalidOperationArgumentError_Modulus;
            var bFloat = Variant.ToDouble(b.Float);
            return bFloat != 0d
              ? new Variant(aResult % bFloat)
              : Variant.InvalidOperationArgumentError_Modulus;

          }
          case VariantType.Decimal:
          {
            decimal aResult;
            if (!Variant.TryParseDecimal(a.Str, out aResult))
              return Variant.InvalidOperationArgumentError_Modulus;

            // "7.5" % Decimal 2 gives Decimal 1.5.
            return b.Decimal != decimal.Zero
              ? new Variant(aResult % b.Decimal)
              : Variant.InvalidOperationArgumentError_Modulus;
          }
            case VariantType.String:
            {
              double aResult;
              double bResult;
              // && runs the second parse only if the first one succeeds, so bResult is always
              // assigned when the body runs.
              if (Variant.TryParseDouble(a.Str, out aResult) && Variant.TryParseDouble(b.Str, out bResult))
              {
                return bResult == 0.0
                  ? Variant.InvalidOperationArgumentError_Modulus
                  : new Variant(aResult % bResult);
              }

              return Variant.InvalidOperationArgumentError_Modulus;
            }
          }

          // A String dividend with an unsupported divisor falls through to the shared error.
          break;
        }
      }

      // TimeSpan, Date, Object and Array dividends also end here.
      return Variant.InvalidOperationArgumentError_Modulus;
    }

    /// <summary>
    /// Raises the first value to the power of the second
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant Pow(Variant a, Variant b)
    {
      // Power. Results are always doubles computed by Math.Pow, except that a Null exponent
      // returns 1 in the base's integer, double or decimal form, and a Null base with any numeric
      // exponent gives 0. Error operands are not propagated; they yield
      // InvalidOperationArgumentError_Pow.
      switch (a.Type)
      {
        case VariantType.Null:
          switch (b.Type)
          {
            case VariantType.Null:
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            case VariantType.UInt64:
            case VariantType.Enum:
            case VariantType.Float:
            case VariantType.Double:
            case VariantType.Decimal:
              // Null ^ 0 gives Int32 0 here, whereas Null ^ "0" computes Math.Pow(0, 0) and gives
              // Double 1.0.
              return Variant.Zero;
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Math.Pow(0.0, bResult))
                : Variant.InvalidFormatError;
            }
            default:
              return Variant.InvalidOperationArgumentError_Pow;
          }
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          switch (b.Type)
          {
            case VariantType.Null:
              // Any integer base raised to a Null exponent gives Int32 1.
              return new Variant(1);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Computed in double, so 2 ^ 10 gives Double 1024.0, and True ^ 2 computes (-1)^2
              // and gives 1.0.
              return new Variant(Math.Pow(a.Int64, b.Int64));
            case VariantType.Enum:
              return new Variant(Math.Pow(a.Int64, b.EnumValue));
            case VariantType.UInt64:
              return new Variant(Math.Pow(a.Int64, b.UInt64));
            case VariantType.Double:
              return new Variant(Math.Pow(a.Int64, b.Double));
            case VariantType.Float:
              return new Variant(Math.Pow(a.Int64, Variant.ToDouble(b.Float)));
            case VariantType.Decimal:
              // The decimal exponent is converted to double first.
              return new Variant(Math.Pow(a.Int64, (double)b.Decimal));
            case VariantType.String:
            {
              double bResult;
              // Text that cannot be parsed returns the generic InvalidFormatError, not a
              // Pow-specific error.
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Math.Pow(a.Int64, bResult))
                : Variant.InvalidFormatError;
            }
            default:
              return Variant.InvalidOperationArgumentError_Pow;
          }
        case VariantType.Enum:
          switch (b.Type)
          {
            case VariantType.Null:
              return new Variant(1);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(Math.Pow(a.EnumValue, b.Int64));
            case VariantType.Enum:
              return new Variant(Math.Pow(a.EnumValue, b.EnumValue));
            case VariantType.UInt64:
              return new Variant(Math.Pow(a.EnumValue, b.UInt64));
            case VariantType.Double:
              return new Variant(Math.Pow(a.EnumValue, b.Double));
            case VariantType.Float:
              return new Variant(Math.Pow(a.EnumValue, Variant.ToDouble(b.Float)));
            case VariantType.Decimal:
              return new Variant(Math.Pow(a.EnumValue, (double)b.Decimal));
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Math.Pow(a.EnumValue, bResult))
                : Variant.InvalidFormatError;
            }
            default:
              return Variant.InvalidOperationArgumentError_Pow;
          }
        case VariantType.UInt64:
          switch (b.Type)
          {
            case VariantType.Null:
              return new Variant(1);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(Math.Pow(a.UInt64, b.Int64));
            case VariantType.Enum:
              return new Variant(Math.Pow(a.UInt64, b.EnumValue));
            case VariantType.UInt64:
              return new Variant(Math.Pow(a.UInt64, b.UInt64));
            case VariantType.Double:
              return new Variant(Math.Pow(a.UInt64, b.Double));
            case VariantType.Float:
              return new Variant(Math.Pow(a.UInt64, Variant.ToDouble(b.Float)));
            case VariantType.Decimal:
              return new Variant(Math.Pow(a.UInt64, (double)b.Decimal));
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Math.Pow(a.UInt64, bResult))
                : Variant.InvalidFormatError;
            }
            default:
              return Variant.InvalidOperationArgumentError_Pow;
          }
        case VariantType.Double:
          switch (b.Type)
          {
            case VariantType.Null:
              // A Double base raised to a Null exponent gives Double 1.0.
              return new Variant(1.0);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(Math.Pow(a.Double, b.Int64));
            case VariantType.Enum:
              return new Variant(Math.Pow(a.Double, b.EnumValue));
            case VariantType.UInt64:
              return new Variant(Math.Pow(a.Double, b.UInt64));
            case VariantType.Double:
              return new Variant(Math.Pow(a.Double, b.Double));
            case VariantType.Float:
              return new Variant(Math.Pow(a.Double, Variant.ToDouble(b.Float)));
            case VariantType.Decimal:
              return new Variant(Math.Pow(a.Double, (double)b.Decimal));
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Math.Pow(a.Double, bResult))
                : Variant.InvalidFormatError;
            }
            default:
              return Variant.InvalidOperationArgumentError_Pow;
          }
        case VariantType.Float:
          switch (b.Type)
          {
            case VariantType.Null:
              return new Variant(1.0);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              return new Variant(Math.Pow(Variant.ToDouble(a.Float), b.Int64));
            case VariantType.Enum:
              return new Variant(Math.Pow(Variant.ToDouble(a.Float), b.EnumValue));
            case VariantType.UInt64:
              return new Variant(Math.Pow(Variant.ToDouble(a.Float), b.UInt64));
            case VariantType.Double:
              return new Variant(Math.Pow(Variant.ToDouble(a.Float), b.Double));
            case VariantType.Float:
              return new Variant(Math.Pow(Variant.ToDouble(a.Float), Variant.ToDouble(b.Float)));
            case VariantType.Decimal:
              return new Variant(Math.Pow(Variant.ToDouble(a.Float), (double)b.Decimal));
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Math.Pow(Variant.ToDouble(a.Float), bResult))
                : Variant.InvalidFormatError;
            }
            default:
              return Variant.InvalidOperationArgumentError_Pow;
          }
        case VariantType.Decimal:
          switch (b.Type)
          {
            case VariantType.Null:
              // A Decimal base raised to a Null exponent gives Decimal 1.
              return new Variant(decimal.One);
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Decimal bases are converted to double, so exactness is lost: Decimal 1.1 ^ 2 gives
              // a Double close to 1.21.
              return new Variant(Math.Pow((double)a.Decimal, b.Int64));
            case VariantType.Enum:
              return new Variant(Math.Pow((double)a.Decimal, b.EnumValue));
            case VariantType.UInt64:
              return new Variant(Math.Pow((double)a.Decimal, b.UInt64));
            case VariantType.Double:
              return new Variant(Math.Pow((double)a.Decimal, b.Double));
            case VariantType.Float:
              return new Variant(Math.Pow((double)a.Decimal, Variant.ToDouble(b.Float)));
            case VariantType.Decimal:
              return new Variant(Math.Pow((double)a.Decimal, (double)b.Decimal));
            case VariantType.String:
            {
              double bResult;
              return Variant.TryParseDouble(b.Str, out bResult)
                ? new Variant(Math.Pow((double)a.Decimal, bResult))
                : Variant.InvalidFormatError;
            }
            default:
              return Variant.InvalidOperationArgumentError_Pow;
          }
        case VariantType.String:
          switch (b.Type)
          {
            case VariantType.Null:
              // Throws FormatException through ParseDouble when the base string is not numeric,
              // unlike the neighbouring cases, which return InvalidFormatError.
              return new Variant(Math.Pow(a.ParseDouble(), 0.0));
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(Math.Pow(aResult, b.Int64))
                : Variant.InvalidFormatError;
            }
            case VariantType.Enum:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(Math.Pow(aResult, b.EnumValue))
                : Variant.InvalidFormatError;
            }
            case VariantType.UInt64:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(Math.Pow(aResult, b.UInt64))
                : Variant.InvalidFormatError;
            }
            case VariantType.Double:
            {
              double aResult;
              return Variant.TryParseDouble(a.Str, out aResult)
                ? new Variant(Math.Pow(aResult, b.Double))
                : Variant.InvalidFormatError;
            }
            case VariantType.Float:
              // Float and Decimal exponents also parse the base through the throwing helpers, and
              // ParseFloat rounds the text to single precision first.
              return new Variant(Math.Pow(a.ParseFloat(), Variant.ToDouble(b.Float)));
            case VariantType.Decimal:
              return new Variant(Math.Pow(a.ParseDouble(), (double)b.Decimal));
            case VariantType.String:
            {
              double aResult;
              double bResult;
              if (Variant.TryParseDouble(a.Str, out aResult) && Variant.TryParseDouble(b.Str, out bResult))
                return new Variant(Math.Pow(aResult, bResult));
              return Variant.InvalidFormatError;
            }
            default:
              return Variant.InvalidOperationArgumentError_Pow;
          }
        default:
          // TimeSpan, Date, Object, Array and Error bases get the Pow argument error.
          return Variant.InvalidOperationArgumentError_Pow;
      }
    }

    /// <summary>
    /// Bitwise XORs the two values together (integers only)
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant Xor(Variant a, Variant b)
    {
      // Boolean-boolean pairs give a Bool. Every other pair is reduced to a long, with fractions
      // rounded to even but parsed strings truncated, and gives an Int64.
      long aInt64;
      switch (a.Type)
      {
        case VariantType.Error:
          // A left Error propagates before the right operand is inspected.
          return a;
        case VariantType.Bool:
          if (b.Type == VariantType.Bool)
            return a.Int64 == b.Int64 ? Variant.False : Variant.True;
          // A boolean paired with a non-boolean uses its stored -1 or 0, so True xor Int32 1 gives
          // Int64 -2.
          aInt64 = a.Int64;
          break;
        case VariantType.Int32:
        case VariantType.Int64:
          aInt64 = a.Int64;
          break;
        case VariantType.Enum:
          aInt64 = a.EnumValue;
          break;
        case VariantType.UInt64:
          // Going through double loses precision above 2^53, and values above long.MaxValue
          // overflow in this cast.
          aInt64 = (long)Math.Round((double)a.UInt64);
          break;
        case VariantType.Double:
          aInt64 = (long)Math.Round(a.Double);
          break;
        case VariantType.Float:
          aInt64 = (long)Math.Round(Variant.ToDouble(a.Float));
          break;
        case VariantType.Decimal:
          // Decimal also rounds half to even, and the long cast throws OverflowException when out
          // of range.
          aInt64 = (long)Math.Round(a.Decimal);
          break;
        case VariantType.String:
        {
          double bResult;
          // Text that cannot be parsed returns the shared conversion error, which has no Method
          // name.
          if (!Variant.TryParseDouble(a.Str, out bResult))
            return Variant.CannotConvertStringToInt64Error;
          aInt64 = (long)bResult;
          break;
        }
        // Null has no case here, so Null xor anything returns CannotConvertToInt64Error, as do
        // TimeSpan, Date, Object and Array.
        default:
          // Structure error
          return Variant.CannotConvertToInt64Error;
      }

      long bInt64;
      switch (b.Type)
      {
        case VariantType.Error:
          // A right-side Error is returned only after the left side has converted successfully.
          return b;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          bInt64 = b.Int64;
          break;
        case VariantType.Enum:
          bInt64 = b.EnumValue;
          break;
        case VariantType.UInt64:
          bInt64 = (long)Math.Round((double)b.UInt64);
          break;
        case VariantType.Double:
          bInt64 = (long)Math.Round(b.Double);
          break;
        case VariantType.Float:
          bInt64 = (long)Math.Round(Variant.ToDouble(b.Float));
          break;
        case VariantType.Decimal:
          bInt64 = (long)Math.Round(b.Decimal);
          break;
        case VariantType.String:
        {
          double bResult;
          if (!Variant.TryParseDouble(b.Str, out bResult))
            return Variant.CannotConvertStringToInt64Error;
          bInt64 = (long)bResult;
          break;
        }
        default:
          // Structure error
          return Variant.CannotConvertToInt64Error;
      }

      // The result is always an Int64, even for two Int32 operands, so Int32 5 xor Int32 3 gives
      // Int64 6.
      return new Variant(aInt64 ^ bInt64);
    }

    /// <summary>
    /// Bitwise ORs the two values together (integers only)
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant Or(Variant a, Variant b)
    {
      long aInt64;
      switch (a.Type)
      {
        case VariantType.Error:
          return a;
        case VariantType.Bool:
          if (b.Type == VariantType.Bool)
            return (a.Int64 == 0 && b.Int64 == 0) ? Variant.False : Variant.True;
          aInt64 = a.Int64;
          break;
        case VariantType.Int32:
        case VariantType.Int64:
          aInt64 = a.Int64;
          break;
        case VariantType.Enum:
          aInt64 = a.EnumValue;
          break;
        case VariantType.UInt64:
          aInt64 = (long)Math.Round((double)a.UInt64);
          break;
        case VariantType.Double:
          aInt64 = (long)Math.Round(a.Double);
          break;
        case VariantType.Float:
          aInt64 = (long)Math.Round(Variant.ToDouble(a.Float));
          break;
        case VariantType.Decimal:
          aInt64 = (long)Math.Round(a.Decimal);
          break;
        case VariantType.String:
        {
          double bResult;
          if (!Variant.TryParseDouble(a.Str, out bResult))
            return Variant.CannotConvertStringToInt64Error;
          aInt64 = (long)bResult;
          break;
        }
        // Null is rejected here as well, together with spans, dates, objects and arrays.
        default:
          // Structure error
          return Variant.CannotConvertToInt64Error;
      }

      long bInt64;
      switch (b.Type)
      {
        case VariantType.Error:
          return b;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          bInt64 = b.Int64;
          break;
        case VariantType.Enum:
          bInt64 = b.EnumValue;
          break;
        case VariantType.UInt64:
          bInt64 = (long)Math.Round((double)b.UInt64);
          break;
        case VariantType.Double:
          bInt64 = (long)Math.Round(b.Double);
          break;
        case VariantType.Float:
          bInt64 = (long)Math.Round(Variant.ToDouble(b.Float));
          break;
        case VariantType.Decimal:
          bInt64 = (long)Math.Round(b.Decimal);
          break;
        case VariantType.String:
        {
          double bResult;
          if (!Variant.TryParseDouble(b.Str, out bResult))
            return Variant.CannotConvertStringToInt64Error;
          bInt64 = (long)bResult;
          break;
        }
        default:
          // Structure error
          return Variant.CannotConvertToInt64Error;
      }

      // Int32 5 or Int32 2 gives Int64 7, and True or Int32 1 gives -1.
      return new Variant(aInt64 | bInt64);
    }

    /// <summary>
    /// Bitwise ANDs the two values together (integers only)
    /// </summary>
    /// <param name="a"></param>
    /// <param name="b"></param>
    /// <returns></returns>
    public static Variant And(Variant a, Variant b)
    {
      long aInt64;
      switch (a.Type)
      {
        case VariantType.Error:
          return a;
        case VariantType.Bool:
          if (b.Type == VariantType.Bool)
            return (a.Int64 == 0 || b.Int64 == 0) ? Variant.False : Variant.True;
          aInt64 = a.Int64;
          break;
        case VariantType.Int32:
        case VariantType.Int64:
          aInt64 = a.Int64;
          break;
        case VariantType.Enum:
          aInt64 = a.EnumValue;
          break;
        case VariantType.UInt64:
          aInt64 = (long)Math.Round((double)a.UInt64);
          break;
        case VariantType.Double:
          aInt64 = (long)Math.Round(a.Double);
          break;
        case VariantType.Float:
          aInt64 = (long)Math.Round(Variant.ToDouble(a.Float));
          break;
        case VariantType.Decimal:
          aInt64 = (long)Math.Round(a.Decimal);
          break;
        case VariantType.String:
        {
          double bResult;
          if (!Variant.TryParseDouble(a.Str, out bResult))
            return Variant.CannotConvertStringToInt64Error;
          aInt64 = (long)bResult;
          break;
        }
        default:
          // Structure error
          return Variant.CannotConvertToInt64Error;
      }

      long bInt64;
      switch (b.Type)
      {
        case VariantType.Error:
          return b;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          bInt64 = b.Int64;
          break;
        case VariantType.Enum:
          bInt64 = b.EnumValue;
          break;
        case VariantType.UInt64:
          bInt64 = (long)Math.Round((double)b.UInt64);
          break;
        case VariantType.Double:
          bInt64 = (long)Math.Round(b.Double);
          break;
        case VariantType.Float:
          bInt64 = (long)Math.Round(Variant.ToDouble(b.Float));
          break;
        case VariantType.Decimal:
          bInt64 = (long)Math.Round(b.Decimal);
          break;
        case VariantType.String:
        {
          double bResult;
          if (!Variant.TryParseDouble(b.Str, out bResult))
            return Variant.CannotConvertStringToInt64Error;
          bInt64 = (long)bResult;
          break;
        }
        default:
          // Structure error
          return Variant.CannotConvertToInt64Error;
      }

      // Int32 6 and Int32 3 gives Int64 2. True and Int32 5 gives 5, since True is all ones.
      return new Variant(aInt64 & bInt64);
    }

    #region Implicit and explicit cast overloads (to and from <see cref="Variant"/>).
    /// <summary>
    /// Determines if the result is 0 or not (converting to boolean)
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static explicit operator bool(Variant v)
    {
      // Truthiness: zero, Null, MinValue dates, a zero TimeSpan and null objects are false.
      // Strings are false only if they parse as zero, equal "False" ignoring case, or are empty.
      // So "abc" and " " count as true.
      switch (v.Type)
      {
        case VariantType.Null:
          return false;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // Any nonzero integer is true, including a Bool holding bits other than -1.
          return v.Int64 != 0;
        case VariantType.Enum:
          return v.EnumValue != 0;
        case VariantType.UInt64:
          return v.UInt64 != 0UL;
        case VariantType.Double:
          // NaN is not equal to 0.0, so a NaN Double is true.
          return v.Double != 0.0;
        case VariantType.Float:
          return v.Float != 0.0f;
        case VariantType.Decimal:
          return v.Decimal != decimal.Zero;
        case VariantType.String:
          // Throws NullReferenceException if the String variant holds a null string, which cannot
          // arise through the string constructor.
          string str = v.Str.Trim();
          // The cheap prefix test skips the parse for plain words, so text such as "abc" goes
          // straight to the False check.
          if (IsNumber(str))
          {
            decimal num;
            // NumberStyles.Float allows a sign, a decimal point, an exponent and surrounding
            // spaces, but no thousands separator. "1,000" fails to parse here and ends up true as
            // non-empty text.
            if (decimal.TryParse(str, NumberStyles.Float, CultureInfo.InvariantCulture, out num))
            {
              // "0.00" and "-0" are false, and "0.5" is true.
              return num != decimal.Zero;
            }
          }
          // "false" and " FALSE " are both false, because the comparison ignores case and runs on
          // the trimmed text.
          if (string.Equals(str, bool.FalseString, StringComparison.OrdinalIgnoreCase))
          {
            return false;
          }
          return v.Str.Length > 0;
        case VariantType.TimeSpan:
          return v.TimeSpan != TimeSpan.Zero;
        case VariantType.Date:
          // Only DateTime.MinValue, the value Null converts to, is false.
          return !v.Date.Equals(DateTime.MinValue);
        case VariantType.Object:
          return v.Object != null;
        default:
          // Error and Array are false.
          return false;
      }
    }

    /// <summary>
    /// Cheap pre-check that the trimmed text starts like a number (optional sign, optional dot,
    /// then a digit) before paying for decimal parsing. It inspects only that prefix and always
    /// returns within the first iteration. For example, "-.5" passes and "-x" does not.
    /// </summary>
    private static bool IsNumber(string s)
    {
      for (int i = 0; i < s.Length; i++)
      {
        // A leading sign is skipped, and a sign with nothing after it fails.
        if (s[i] == '+' || s[i] == '-')
        {
          i++;
          if (i >= s.Length)
          {
            return false;
          }
        }
        // A dot after the optional sign is skipped, so "." or "+." on its own fails.
        if (s[i] == '.')
        {
          i++;
          if (i >= s.Length)
          {
            return false;
          }
        }
        // The result rests on this one character, so "1abc" passes and is then rejected by the
        // decimal parse.
        return s[i] >= '0' && s[i] <= '9';
      }
      // An empty string never enters the loop and is not a number.
      return false;
    }

    /// <summary>
    /// Converts the given variant to the above primitive type
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static explicit operator int(Variant v)
    {
      switch (v.Type)
      {
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // Unchecked narrowing, so Int64 2147483648 gives -2147483648.
          return (int)(v.Int64);
        case VariantType.Enum:
          return (int)(v.EnumValue);
        case VariantType.UInt64:
          // Math.Round uses banker's rounding, so 2.5 gives 2 and 3.5 gives 4. Out-of-range values
          // wrap when cast to int.
          return (int)Math.Round((double)(v.UInt64));
        case VariantType.Double:
          return (int)Math.Round(v.Double);
        case VariantType.Float:
          return (int)Math.Round(Variant.ToDouble(v.Float));
        case VariantType.Decimal:
          return (int)Math.Round(v.Decimal);
        case VariantType.String:
          // Rounds parsed text, whereas the long and ulong casts truncate it. "2.7" gives 3 here
          // but 2 there.
          return (int)Math.Round(v.ParseDouble());
        case VariantType.TimeSpan:
        case VariantType.Date:
        case VariantType.Object:
          // Spans, dates and objects have no integer form.
          throw new InvalidCastException();
        default:
          // Null, Error and Array convert to 0 without throwing.
          return 0;
      }
    }

    /// <summary>
    /// Converts the given variant to the above primitive type
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static explicit operator long(Variant v)
    {
      switch (v.Type)
      {
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          return v.Int64;
        case VariantType.Enum:
          return v.EnumValue;
        case VariantType.UInt64:
          // Goes through double, so UInt64 values above 2^53 may round.
          return (long)Math.Round((double)(v.UInt64));
        case VariantType.Double:
          return (long)Math.Round(v.Double);
        case VariantType.Float:
          return (long)Math.Round(Variant.ToDouble(v.Float));
        case VariantType.Decimal:
          // Decimal rounds half to even and throws OverflowException beyond the long range.
          return (long)Math.Round(v.Decimal);
        case VariantType.String:
          return (long)v.ParseDouble();
        case VariantType.TimeSpan:
        case VariantType.Date:
        case VariantType.Object:
          throw new InvalidCastException();
        default:
          return 0;
      }
    }

    /// <summary>
    /// Converts the given variant to the above primitive type
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    [CLSCompliant(false)]
    public static explicit operator ulong(Variant v)
    {
      switch (v.Type)
      {
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // Negative values are reinterpreted, so Int64 -1 and True both give
          // 18446744073709551615.
          return (ulong)v.Int64;
        case VariantType.Enum:
          return (ulong)v.EnumValue;
        case VariantType.UInt64:
          return v.UInt64;
        case VariantType.Double:
          return (ulong)Math.Round(v.Double);
        case VariantType.Float:
          return (ulong)Math.Round(Variant.ToDouble(v.Float));
        case VariantType.Decimal:
          return (ulong)Math.Round(v.Decimal);
        case VariantType.String:
          // The parsed text is truncated, so "2.9" gives 2.
          return (ulong)v.ParseDouble();
        case VariantType.TimeSpan:
        case VariantType.Date:
        case VariantType.Object:
          throw new InvalidCastException();
        default:
          return 0UL;
      }
    }

    /// <summary>
    /// Converts the given variant to the above primitive type
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static explicit operator double(Variant v)
    {
      switch (v.Type)
      {
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // True converts to -1.0.
          return v.Int64;
        case VariantType.Enum:
          return v.EnumValue;
        case VariantType.UInt64:
          return v.UInt64;
        case VariantType.Double:
          return v.Double;
        case VariantType.Float:
          return Variant.ToDouble(v.Float);
        case VariantType.Decimal:
          return (double)v.Decimal;
        case VariantType.String:
          // Converts strings directly, so malformed text throws FormatException without the
          // diagnostic data ParseDouble attaches.
          return Convert.ToDouble(v.Str, CultureInfo.InvariantCulture);
        case VariantType.TimeSpan:
        case VariantType.Date:
        case VariantType.Object:
          throw new InvalidCastException();
        default:
          // Null, Error and Array give 0.
          return 0;
      }
    }

    /// <summary>
    /// Converts the given variant to the above primitive type
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static explicit operator float(Variant v)
    {
      switch (v.Type)
      {
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // A long converts to float with about seven significant digits, so 16777217 gives
          // 16777216.
          return v.Int64;
        case VariantType.Enum:
          return v.EnumValue;
        case VariantType.UInt64:
          return v.UInt64;
        case VariantType.Double:
          return (float)v.Double;
        case VariantType.Float:
          return v.Float;
        case VariantType.Decimal:
          return (float)v.Decimal;
        case VariantType.String:
          // Strings convert directly with the invariant culture, and malformed text throws
          // FormatException without the added data.
          return Convert.ToSingle(v.Str, CultureInfo.InvariantCulture);
        case VariantType.TimeSpan:
        case VariantType.Date:
        case VariantType.Object:
          throw new InvalidCastException();
        default:
          return 0;
      }
    }

    /// <summary>
    /// Converts the given variant to the above primitive type
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static explicit operator decimal(Variant v)
    {
      switch (v.Type)
      {
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          return (decimal)(v.Int64);
        case VariantType.Enum:
          return (decimal)(v.EnumValue);
        case VariantType.UInt64:
          return (decimal)(v.UInt64);
        case VariantType.Double:
          // Converting a double to decimal rounds it to 15 significant digits and throws
          // OverflowException for NaN or infinity.
          return (decimal)(v.Double);
        case VariantType.Float:
          return Variant.ToDecimal(v.Float);
        case VariantType.Decimal:
          return v.Decimal;
        case VariantType.String:
          // Convert.ToDecimal does not accept exponent notation, so "1e2" throws FormatException.
          return Convert.ToDecimal(v.Str, CultureInfo.InvariantCulture);
        case VariantType.TimeSpan:
        case VariantType.Date:
        case VariantType.Object:
          throw new InvalidCastException();
        default:
          return decimal.Zero;
      }
    }

    /// <summary>
    /// Converts the given variant to the above primitive type
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static explicit operator string(Variant v)
    {
      // Uses the current culture. Null gives "", an Error gives "Error", and a Bool gives "True"
      // or "False".
      return v.ToString();
    }

    /// <summary>
    /// Converts the given variant to the above primitive type
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static explicit operator DateTime(Variant v)
    {
      switch (v.Type)
      {
        case VariantType.Date:
          return v.Date;
        case VariantType.String:
          // Text is parsed through ParseDate, so a trailing Z becomes local time.
          return v.ParseDate();
        default:
          // Every other kind, Null included, throws InvalidCastException.
          throw new InvalidCastException();
      }
    }

    /// <summary>
    /// Converts the current variant to Date variant
    /// </summary>
    public Variant ToDateTimeVariant()
    {
      switch (Type)
      {
        case VariantType.Error:
          // Errors pass through unchanged.
          return this;
        case VariantType.String:
        {
          // Uses DateTimeStyles.None, unlike TryConvertToDate, which preserves the Kind with
          // RoundtripKind.
          if (DateTime.TryParse(Str, CultureInfo.InvariantCulture, DateTimeStyles.None, out var res))
            return new Variant(res);
          // Text that cannot be parsed becomes a new error Variant on each call, not a shared
          // instance.
          return CreateError("Cannot convert to DateTime", ErrorCode.InvalidFormat);
        }
        case VariantType.Date:
          return this;
        default:
          // Null, numbers, spans and objects give an InvalidArgument error Variant.
          return CreateError("Invalid cast to DateTime", ErrorCode.InvalidArgument);
      }
    }

    /// <summary>
    /// Converts the current variant to double variant
    /// </summary>
    /// <remarks>reverse of variant implicit operator (double) function.
    /// In SNA additional variant perform integer operation and then cast it to double
    /// </remarks>
    /// <returns>double variant</returns>
    public Variant ToDoubleVariant()
    {
      switch (Type)
      {
        case VariantType.Error:
          // Errors pass through unchanged.
          return this;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // True becomes Double -1.0.
          return new Variant((double)Int64);
        case VariantType.Enum:
          return new Variant((double)(EnumValue));
        case VariantType.UInt64:
          return new Variant((double)(UInt64));
        case VariantType.Double:
          // A Double is returned as it is.
          return this;
        case VariantType.Float:
          return new Variant(Variant.ToDouble(Float));
        case VariantType.Decimal:
          return new Variant((double)Decimal);
        case VariantType.String:
        {
          double res;
          // Same invariant styles as TryParseDouble.
          if (double.TryParse(Str, NumberStyles.AllowDecimalPoint | NumberStyles.AllowExponent | NumberStyles.AllowLeadingSign |
                NumberStyles.AllowLeadingWhite | NumberStyles.AllowThousands | NumberStyles.AllowTrailingWhite, CultureInfo.InvariantCulture, out res))
            return new Variant(res);
          // Returns the shared InvalidFormatError instance.
          return Variant.InvalidFormatError;
        }
        default:
          // Null and non-numeric kinds return a new InvalidArgument error, so Null does not become
          // 0.0 here.
          return Variant.CreateError("Invalid cast to Double", ErrorCode.InvalidArgument);
      }
    }

    /// <summary>
    /// Converts the current variant to Int64 variant
    /// </summary>
    /// <returns>int variant</returns> 
    /// <remarks>reverse of variant implicit operator (int) function.
    /// In SNA additional variant perform integer operation and then cast it to int</remarks>
    public Variant ToIntVariant()
    {
      switch (Type)
      {
        case VariantType.Error:
          return this;
        case VariantType.Bool:
        case VariantType.Int32:
        case VariantType.Int64:
          // Unchecked cast, so an Int64 outside the int range wraps, for example 4294967297 gives
          // 1.
          return new Variant((int)Int64);
        case VariantType.Enum:
          // Enum values narrow to int with no range check.
          return new Variant((int)EnumValue);
        case VariantType.UInt64:
          return new Variant((int)Math.Round((double)UInt64));
        case VariantType.Double:
          // Rounded half to even, so Double 2.5 gives Int32 2.
          return new Variant((int)Math.Round(Double));
        case VariantType.Float:
          return new Variant((int)Math.Round(Variant.ToDouble(Float)));
        case VariantType.Decimal:
          return new Variant((int)Math.Round(Decimal));
        case VariantType.String:
        {
          int res;
          // int.TryParse rejects values that have a nonzero fractional part or do not fit in an
          // int, so "2.5" returns the format error.
          if (int.TryParse(Str, NumberStyles.AllowDecimalPoint | NumberStyles.AllowExponent | NumberStyles.AllowLeadingSign |
                NumberStyles.AllowLeadingWhite | NumberStyles.AllowThousands | NumberStyles.AllowTrailingWhite, CultureInfo.InvariantCulture, out res))
            return new Variant(res);
          return CreateError("Cannot convert to Int64", ErrorCode.InvalidFormat);
        }
        default:
          // Null, spans, dates and objects return an InvalidArgument error.
          return CreateError("Invalid cast to Int64", ErrorCode.InvalidArgument);
      }
    }

    /// <summary>
    /// Converts the given variant to the above primitive type
    /// </summary>
    /// <param name="v"></param>
    /// <returns></returns>
    public static explicit operator TimeSpan(Variant v)
    {
      switch (v.Type)
      {
        case VariantType.TimeSpan:
          return v.TimeSpan;
        case VariantType.String:
          // Parsing through ParseTimeSpan uses the current culture, and unparsable text throws
          // FormatException.
          return v.ParseTimeSpan();
        default:
          // Null and every other kind throw InvalidCastException.
          throw new InvalidCastException();
      }
    }
    #endregion
    #endregion
    #region Constructors
    #region Special Errors

    /// <summary>
    /// Widens a float through decimal so short decimal literals keep their shortest decimal form.
    /// For example, 0.1f gives 0.1, not 0.100000001490116. Outside decimal's range of about ±7.9e28
    /// it widens directly.
    /// </summary>
    private static double ToDouble(float value)
    {
      // NaN and the infinities are handled first, because Convert.ToDecimal throws
      // OverflowException for them.
      if (float.IsNaN(value))
        return double.NaN;
      if (float.IsPositiveInfinity(value))
        return double.PositiveInfinity;
      if (float.IsNegativeInfinity(value))
        return double.NegativeInfinity;

      // Is within the ranges for a decimal?
      if ((value > -7.9228163e+28f) && (value < 7.9228163e+28f))
      {
        // Convert.ToDecimal keeps at most seven significant digits, so 123456.789f becomes
        // 123456.8. Magnitudes below decimal's resolution, such as 1e-30f, become 0.
        return Convert.ToDouble(Convert.ToDecimal(value));
      }
      // Large finite floats widen exactly.
      return value;
    }

    private static decimal ToDecimal(float value)
    {
      // Converts the widened double to decimal, so 0.1f gives exactly 0.1.
      return (decimal)ToDouble(value);
    }
    #endregion
    #region Constructors

    /// <summary>
    /// Creates a Variant holding the given error
    /// </summary>
    /// <param name="error"></param>
    internal Variant(VariantError error)
      : this()
    {
      // Rejecting null keeps every Error variant backed by an object. A null here would make the
      // Variant read as Null.
      if (error == null ) throw new ArgumentNullException("error");
      this._objectOrType = error;
    }

    /// <summary>
    /// Creates a Variant with error from given values
    /// </summary>
    /// <param name="message"></param>
    /// <param name="errorCode"></param>
    /// <param name="methodName"></param>
    /// <returns></returns>
    public static Variant CreateError(string message, ErrorCode errorCode = ErrorCode.InvalidOperation, string methodName = null)
    {
      // Defaults to InvalidOperation with no method name, and each call allocates a new error.
      return new Variant(new VariantError(message, errorCode) { Method = methodName });
    }

    /// <summary>
    /// Creates a Variant with the given type
    /// </summary>
    /// <param name="data"></param>
    /// <param name="type"></param>
    private Variant(long data, VariantType type)
      : this()
    {
      // Stores the raw long under any tag. Int64, Bool and UInt64 conversions reuse the same bits
      // without range checks, so a Bool made this way from 2 is truthy but is neither True (-1)
      // nor False.
      this.Int64 = data;
      // Stores the shared tag for the kind. ConvertTo uses this constructor to retag raw bits for
      // Bool and integer targets.
      this._objectOrType = (VariantTypeClass)type;
    }

    /// <summary>
    /// Creates a Variant with the given type
    /// </summary>
    /// <param name="data"></param>
    /// <param name="type"></param>
    private Variant(ulong data, VariantType type)
      : this()
    {
      this.UInt64 = data;
      this._objectOrType = (VariantTypeClass)type;
    }

    #endregion
    #endregion
    #region To Types similar to c# cast functions.
    /// <summary>
    /// Tries to convert the current value of this instance to that of the given variant type.
    /// Only valid conversions are performed, i.e. cast is not identical to that of C#/VB/Java.
    /// </summary>
    /// <remarks>
    /// This method will throw an error if the conversion fails.
    /// </remarks>
    /// <param name="newType">The type of value to convert to.</param>
    /// <returns>The converted variant.</returns>
    public Variant ConvertTo(VariantType newType)
    {
      VariantType current = this.Type;
      // Null and Enum are interchangeable targets here, so converting either to the other returns
      // the value unchanged.
      if (newType == current || ((newType == VariantType.Null || newType == VariantType.Enum) && (current == VariantType.Null || current == VariantType.Enum)))
        return this;

      switch (current)
      {
        case VariantType.Null:
          switch (newType)
          {
            case VariantType.Bool:
              // Null converts to the zero of each target kind, using the cached constants: False,
              // Int32 0, the MinValue date and the empty string.
              return Variant.False;
            case VariantType.Int32:
              return Variant.Zero;
            case VariantType.Int64:
              return Variant.Zero64;
            case VariantType.UInt64:
              return Variant.ZeroU64;
            case VariantType.Double:
              return Variant.ZeroDouble;
            case VariantType.Float:
              return Variant.ZeroFloat;
            case VariantType.Decimal:
              return Variant.ZeroDecimal;
            case VariantType.Date:
              return Variant.ZeroDate;
            case VariantType.TimeSpan:
              return Variant.ZeroTimeSpan;
            case VariantType.String:
              return Variant.ZeroString;
            default:
              // Null stays Null for Object, Error and Array targets.
              return this;
          }
        case VariantType.Bool:
          switch (newType)
          {
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            case VariantType.UInt64:
              // The raw bits are kept, so True to Int32 gives -1, and True to UInt64 gives
              // 18446744073709551615.
              return new Variant(Int64, newType);
            case VariantType.Double:
              return new Variant((double)Int64);
            case VariantType.Float:
              return new Variant((float)Int64);
            case VariantType.Decimal:
              return new Variant((decimal)Int64);
            case VariantType.String:
              var val = this.Bool;
              // bool.ToString gives "True" or "False".
              return new Variant(val.ToString());
            default:
              return this;
          }
        case VariantType.Int32:
        case VariantType.Int64:
          switch (newType)
          {
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            case VariantType.UInt64:
              // The bits are kept without range checks, so Int32 5 to Bool gives a Bool holding 5,
              // which formats as "True".
              return new Variant(Int64, newType);
            case VariantType.Double:
              return new Variant((double)Int64);
            case VariantType.Float:
              // The Float target here produces a Double variant, unlike the Bool and Enum
              // branches, which produce Float.
              return new Variant((double)Int64);
            case VariantType.Decimal:
              return new Variant((decimal)Int64);
            case VariantType.String:
              var val = this.Int64;
              // long.ToString uses the current culture's negative sign.
              return new Variant(val.ToString());
            default:
              return this;
          }
        case VariantType.Enum:
          switch (newType)
          {
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
            case VariantType.UInt64:
              return new Variant(EnumValue, newType);
            case VariantType.Double:
              return new Variant((double)EnumValue);
            case VariantType.Float:
              return new Variant((float)EnumValue);
            case VariantType.Decimal:
              return new Variant((decimal)EnumValue);
            case VariantType.String:
              var val = this.EnumValue;
              return new Variant(val.ToString());
            default:
              return this;
          }
        case VariantType.UInt64:
          switch (newType)
          {
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // For Bool and Int targets this reuses the raw bits of Int64, so UInt64 values above
              // long.MaxValue become negative.
              return new Variant(Int64, newType);
            case VariantType.Double:
              return new Variant((double)UInt64);
            case VariantType.Float:
              return new Variant((float)UInt64);
            case VariantType.Decimal:
              return new Variant((decimal)UInt64);
            case VariantType.String:
              var val = this.UInt64;
              return new Variant(val.ToString());
            default:
              return this;
          }
        case VariantType.Double:
          switch (newType)
          {
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Convert.ToInt64 rounds half to even and throws OverflowException when the value is
              // out of range.
              return new Variant(Convert.ToInt64(Double), newType);
            case VariantType.UInt64:
              // Convert.ToUInt64 rounds half to even and throws OverflowException for negative or
              // too-large values.
              return new Variant(Convert.ToUInt64(Double));
            case VariantType.Float:
              return new Variant((float)Double);
            case VariantType.Decimal:
              return new Variant((decimal)Double);
            case VariantType.String:
              var val = this.Double;
              // Invariant formatting, so 1.5 always gives "1.5".
              return new Variant(val.ToString(CultureInfo.InvariantCulture));
            default:
              return this;
          }
        case VariantType.Float:
          switch (newType)
          {
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Convert.ToInt64 rounds half to even and throws OverflowException when the value is
              // out of range.
              return new Variant(Convert.ToInt64(Float), newType);
            case VariantType.UInt64:
              return new Variant(Convert.ToUInt64(Float));
            case VariantType.Double:
              return new Variant(Variant.ToDouble(Float));
            case VariantType.Decimal:
              return new Variant(Variant.ToDecimal(Float));
            case VariantType.String:
              var val = this.Float;
              return new Variant(val.ToString(CultureInfo.InvariantCulture));
            default:
              return this;
          }
        case VariantType.Decimal:
          switch (newType)
          {
            case VariantType.Bool:
            case VariantType.Int32:
            case VariantType.Int64:
              // Convert.ToInt64 rounds half to even, so 2.5 gives 2, and values beyond the long
              // range throw OverflowException.
              return new Variant(Convert.ToInt64(Decimal), newType);
            case VariantType.UInt64:
              return new Variant(Convert.ToUInt64(Decimal));
            case VariantType.Double:
              return new Variant(Convert.ToDouble(Decimal));
            case VariantType.Float:
              return new Variant(Convert.ToSingle(Decimal));
            case VariantType.String:
              var val = this.Decimal;
              // The decimal's scale is kept, so 1.50 gives "1.50".
              return new Variant(val.ToString(CultureInfo.InvariantCulture));
            default:
              return this;
          }
        case VariantType.TimeSpan:
          if (newType == VariantType.String)
          {
            var val = this.TimeSpan;
            // TimeSpan.ToString uses the constant format, for example "1.02:03:04".
            return new Variant(val.ToString());
          }
          // Spans convert only to text, and every other target returns the span unchanged.
          return this;
        case VariantType.Date:
          if (newType == VariantType.String)
          {
            var val = this.Date;
            // Invariant general format, for example "01/31/2000 00:00:00".
            return new Variant(val.ToString(CultureInfo.InvariantCulture));
          }
          return this;
        case VariantType.String:
        {
          switch (newType)
          {
            case VariantType.Bool:
              // Only "true", ignoring case, yields true. "1", "yes" and any unparsable text give
              // false, unlike the numeric-aware parsing elsewhere.
              return new Variant(Str.Equals("true", StringComparison.InvariantCultureIgnoreCase));
            case VariantType.Int32:
            case VariantType.Int64:
              // long.Parse uses the current culture and throws on fractions or invalid text.
              // Targeting UInt64 instead yields a Double.
              return new Variant(long.Parse(Str), newType);
            case VariantType.UInt64:
              return new Variant(ParseDouble());
            case VariantType.Double:
              return new Variant(ParseDouble());
            case VariantType.Float:
              // ParseFloat returns a double, so this target produces a Double variant that holds
              // the single-precision value.
              return new Variant(ParseFloat());
            case VariantType.Decimal:
              // ParseDecimal rejects exponent notation.
              return new Variant(ParseDecimal());
            case VariantType.TimeSpan:
              // Span parsing with the current culture.
              return new Variant(ParseTimeSpan());
            case VariantType.Date:
              return new Variant(ParseDate());
            default:
              // Object, Error and Array targets return the text unchanged.
              return this;
          }
        }
        default:
          // Object, Error and Array values are never converted.
          return this;
      }
    }
    #endregion

    #region Public Properties

    /// <summary>
    /// The VariantType of this Variant.
    /// </summary>
    public VariantType Type
    {
      // The order matters. Tagged kinds come first, then null, error, string and enum are told
      // apart by the runtime type of the stored reference. IsArray is trusted only for plain
      // objects, because only Variant.Array sets it.
      get
      {
        // A tag means a primitive kind, which is the common path.
        var cls = this._objectOrType as VariantTypeClass;
        // The object cast keeps this null test off VariantTypeClass's operator ==.
        if ((object)cls != null)
          return cls.Type;
        if (this._objectOrType == null) return VariantType.Null;
        if (this._objectOrType is VariantError) return VariantType.Error;
        if (this._objectOrType is string) return VariantType.String;
        // Boxed enums are detected by reflection on every call.
        if (this._objectOrType.GetType().GetTypeInfo().IsEnum) return VariantType.Enum;
        if (this.IsArray) return VariantType.Array;
        return VariantType.Object;
      }
    }
    #endregion
    #region Internal Properties (Private for public release)
    private object Object
    {
      get { return this._objectOrType; }
    }
    /// <summary>
    /// For a Bool variant _objectOrType is a VariantTypeClass, not a string, so this reads Int64.
    /// The string branch applies only when the value is a String variant, and then
    /// Convert.ToBoolean throws on text other than "True"/"False".
    /// </summary>
    private bool Bool
    {
      get
      {
        string str = this._objectOrType as string;
        return str != null && str.Length > 0
               ? Convert.ToBoolean(str, CultureInfo.InvariantCulture)
               : Convert.ToBoolean(this.Int64, CultureInfo.InvariantCulture);
      }
    }
    /// <summary>
    /// Date and TimeSpan store only Ticks. DateTime.Kind is not kept, so a UTC or Local value comes
    /// back as Unspecified.
    /// </summary>
    private DateTime Date
    {
      get { return new DateTime(Int64); }
    }
    private TimeSpan TimeSpan
    {
      // Ticks are stored in Int64, so spans round-trip exactly.
      get { return new TimeSpan(Int64); }
    }
    internal string Str
    {
      // Returns null for every non-String kind.
      get { return this._objectOrType as string; }
    }
    /// <summary>
    /// Enum values are converted through Convert.ToInt64. An enum whose underlying type is ulong
    /// with a value above long.MaxValue makes this throw OverflowException.
    /// </summary>
    internal long EnumValue
    {
      get { return Convert.ToInt64(this.Object, CultureInfo.InvariantCulture); }
    }
    #endregion

    #region Special method/property for opts
    /// <summary>
    /// True if this Variant is a null object
    /// </summary>
    public bool IsNull
    {
      get { return this.Type == VariantType.Null; }
    }

    public bool IsNullOrEmptyString
    {
      get {
        // && binds tighter than ||, so this reads Null OR (String AND empty).
        return IsNull || Type == VariantType.String && Str == string.Empty;
      }
    }

    /// <summary>
    /// True if this Variant is an error Variant
    /// </summary>
    public bool IsError
    {
      // Checks the reference directly instead of computing Type.
      get { return _objectOrType is VariantError; }
    }

    /// <summary>
    /// Gets a <see cref="VariantError"/> instance if variant is of error state or else returns null.
    /// </summary>
    public VariantError ErrorValue
    {
      // Returns null for every non-Error kind.
      get { return _objectOrType as VariantError; }
    }

    #endregion

    #region Construction Methods
    #region Constructors

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(bool value)
      : this()
    {
      this._objectOrType = VariantTypeClass.Bool;
      // True is stored as -1, not 1, so bitwise NOT and the Int64-based comparisons treat it like
      // a VB-style boolean. As a result, True compared with the integer 1 is not equal (-1 vs 1).
      this.Int64 = value ? -1 : 0;
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(int value)
      : this()
    {
      this._objectOrType = VariantTypeClass.Int32;
      // Stored widened in the Int64 field, so Int32 and Int64 share their arithmetic and
      // comparison branches.
      this.Int64 = value;
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(long value)
      : this()
    {
      this._objectOrType = VariantTypeClass.Int64;
      this.Int64 = value;
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    [CLSCompliant(false)]
    public Variant(ulong value)
      : this()
    {
      this._objectOrType = VariantTypeClass.UInt64;
      // Written to the same 8 bytes as Int64, keeping the full unsigned range.
      this.UInt64 = value;
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(double value)
      : this()
    {
      this._objectOrType = VariantTypeClass.Double;
      this.Double = value;
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(float value)
      : this()
    {
      this._objectOrType = VariantTypeClass.Float;
      // Occupies only the first 4 of the 8 bytes. The rest stay zero from the this() call.
      this.Float = value;
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(decimal value)
      : this()
    {
      this._objectOrType = VariantTypeClass.Decimal;
      // Uses all 16 bytes from offset 8.
      this.Decimal = value;
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(char value)
      : this(new string(value, 1))
    { }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(string value)
      : this((object)value)
    {
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(TimeSpan value)
      : this()
    {
      this._objectOrType = VariantTypeClass.TimeSpan;
      this.Int64 = value.Ticks;
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    public Variant(DateTime value)
      : this()
    {
      this._objectOrType = VariantTypeClass.Date;
      this.Int64 = value.Ticks;
    }

    /// <summary>
    /// Converts the primitive type to Variant
    /// </summary>
    /// <param name="value"></param>
    private Variant(object value)
      : this()
    {
      // A null reference becomes the Null tag rather than a null field, so every Variant built
      // this way reports Null through the tag. Only default(Variant) reaches the "_objectOrType ==
      // null" branch in Type.
      this._objectOrType = value ?? VariantTypeClass.Null;
    }
    #endregion

    #region Initializes the value from its arguments

    /// <summary>
    /// Wraps the supplied array in a Variant.
    /// </summary>
    /// <param name="arr"></param>
    /// <returns>A variant containing an array of any valid Variant types.</returns>
    public static Variant Array(object arr)
    {
      // Any object, including null, is stored as-is with the array flag set. A null argument
      // becomes Null, because the Null tag is then non-null and the check in Type never reaches
      // IsArray.
      return new Variant(arr, true);
    }

    /// <summary>
    /// Initializes the value from its arguments
    /// </summary>
    /// <param name="obj"></param>
    /// <param name="arr"></param>
    private Variant(object obj, bool arr)
      : this(obj)
    {
      // IsArray overlaps the numeric storage. It is set after the object is stored, so no other
      // value field is written for array variants.
      this.IsArray = arr;
    }
    #endregion

    #region Create Variant from original value types
    /// <summary>
    /// Converts the given object value to variant
    /// </summary>
    /// <param name="value"></param>
    /// <returns></returns>
    public static Variant FromObject(object value)
    {
      Variant v;
      // Order matters: Variant is matched first so an already wrapped value is not double-wrapped,
      // and DBNull is kept as an Object rather than mapped to Null. Small integers widen to Int32
      // and uint widens to Int64, so every value fits without sign loss.
      switch (value)
      {
        case Variant _:
          // Unboxes a copy of the stored Variant.
          v = (Variant)value;
          break;

        case DBNull _:
          // DBNull becomes an Object, so it does not equal Null, because Object against Null
          // compares as 1.
          v = new Variant(value);
          break;

        case null:
          v = Variant.Null;
          break;

        case bool b:
          v = new Variant(b);
          break;

        case char c:
          // A char becomes a one-character String.
          v = new Variant(c);
          break;

        case float f:
          v = new Variant(f);
          break;

        case double d:
          v = new Variant(d);
          break;

        case decimal m:
          v = new Variant(m);
          break;

        case DateTime time:
          v = new Variant(time);
          break;

        case string s:
          v = new Variant(s);
          break;

        case TimeSpan span:
          v = new Variant(span);
          break;

        case Enum se:
          // The boxed enum is stored as it is and keeps its enum type.
          v = new Variant((object)se);
          break;

        case sbyte sb:
          // Small integer types widen to Int32.
          v = new Variant((int)sb);
          break;

        case byte b1:
          v = new Variant((int)b1);
          break;

        case short s1:
          v = new Variant((int)s1);
          break;

        case ushort us:
          v = new Variant((int)us);
          break;

        case int i:
          v = new Variant(i);
          break;

        case uint ui:
          // A uint widens to Int64, so values above int.MaxValue stay positive.
          v = new Variant((long)ui);
          break;

        case long l:
          v = new Variant(l);
          break;

        case ulong ul:
          v = new Variant(ul);
          break;

        default:
          // Any other value, arrays included, becomes an Object. Only Variant.Array produces the
          // Array kind.
          v = new Variant(value);
          break;
      }
      return v;
    }
    #endregion
    #endregion
    #region ToObject (returns the natural type of this Variant)
    /// <summary>
    /// Converts Variant to object of appropriate type
    /// </summary>
    /// <returns></returns>
    public object ToObject()
    {
      switch (Type)
      {
        case VariantType.Null:
          return null;
        case VariantType.Bool:
          // Bools are stored as -1/0, so any nonzero value maps back to true.
          return Int64 != 0;
        case VariantType.Int32:
          // Int32 values are narrowed back from the shared Int64 field.
          return (int)Int64;
        case VariantType.Int64:
          return Int64;
        case VariantType.UInt64:
          return UInt64;
        case VariantType.Double:
          return Double;
        case VariantType.Float:
          return Float;
        case VariantType.Decimal:
          return Decimal;
        case VariantType.Date:
          return Date;
        case VariantType.TimeSpan:
          return TimeSpan;
        case VariantType.Enum:
        case VariantType.Object:
        case VariantType.String:
        case VariantType.Array:
          // Reference kinds return the stored object itself.
          return Object;
        case VariantType.Error:
          return ErrorValue;
        default:
          // Any other VariantType value throws.
          throw new ArgumentOutOfRangeException();
      }
    }
    #endregion
    #region Formatting algorithm for variant


    /// <summary>
    /// Returns String with proper formatting
    /// </summary>
    /// <param name="formatProvider"></param>
    public string ToString(IFormatProvider formatProvider)
    {
      switch (this.Type)
      {
        case VariantType.Null:
          // Null prints as empty text.
          return string.Empty;
        case VariantType.Bool:
          // Booleans always print as "True"/"False" whatever the culture.
          return this.Int64 == 0 ? bool.FalseString : bool.TrueString;
        case VariantType.Int32:
        case VariantType.Int64:
          return this.Int64.ToString(formatProvider);
        case VariantType.UInt64:
          return this.UInt64.ToString(formatProvider);
        case VariantType.Double:
          // The default format uses the provider's decimal separator, so 1.5 prints as "1,5" under
          // a culture that uses a comma.
          return this.Double.ToString(formatProvider);
        case VariantType.Float:
          return this.Float.ToString(formatProvider);
        case VariantType.Decimal:
          return this.Decimal.ToString(formatProvider);
        case VariantType.String:
          return this.Str;
        case VariantType.Date:
          // The provider's general date-and-time form.
          return Convert.ToString(this.Date, formatProvider);
        case VariantType.TimeSpan:
          return Convert.ToString(this.TimeSpan, formatProvider);
        case VariantType.Enum:
          // The enum member name, where the provider does not apply.
          return this.Object.ToString();
        case VariantType.Object:
          return Convert.ToString(this.Object, formatProvider);
        case VariantType.Error:
          // Every Error prints the same text; its message and code are not included.
          return "Error";
        default:
          throw new ArgumentOutOfRangeException();
      }
    }

    /// <summary>
    /// Converts the Variant to a string formatted for the current culture
    /// and returns it
    /// </summary>
    /// <returns></returns>
    public override string ToString()
    {
      return this.ToString(CultureInfo.CurrentCulture);
    }

    /// <summary>
    /// Converts the Variant to a string formatted by the given
    /// IFormatProvider and returns it.
    /// </summary>
    /// <param name="format">The format to apply.</param>
    /// <param name="formatProvider">The culture/format specifier to format the string with.</param>
    /// <returns></returns>
    public string ToString(string format, IFormatProvider formatProvider)
    {
      // A null or empty format falls back to the provider-only overload.
      if (string.IsNullOrEmpty(format))
        return this.ToString(formatProvider);
      VariantType t = this.Type;
      switch (t)
      {
        case VariantType.Null:
          return string.Empty;
        case VariantType.Bool:
          // Booleans ignore the format.
          return this.Int64 == 0 ? bool.FalseString : bool.TrueString;
        case VariantType.Int32:
        case VariantType.Int64:
          long v1 = this.Int64;
          // Int32 and Int64 both format through long, so "X" on Int32 -1 gives FFFFFFFFFFFFFFFF.
          return v1.ToString(format, formatProvider);
        case VariantType.UInt64:
          ulong v2 = this.UInt64;
          return v2.ToString(format, formatProvider);
        case VariantType.Double:
          double v3 = this.Double;
          return v3.ToString(format, formatProvider);
        case VariantType.Float:
          float v4 = this.Float;
          return v4.ToString(format, formatProvider);
        case VariantType.Decimal:
          decimal v5 = this.Decimal;
          return v5.ToString(format, formatProvider);
        case VariantType.String:
          // Text ignores the format.
          return this.Str;
        case VariantType.Date:
          DateTime v6 = this.Date;
          return v6.ToString(format, formatProvider);
        case VariantType.TimeSpan:
          var ts = this.TimeSpan;
          // The format argument is ignored for TimeSpan, which always uses the constant "c" form.
          return ts.ToString();
        case VariantType.Enum:
          // Enums use the enum format specifiers ("G", "D", "X", "F"), and the provider is
          // ignored.
          return ((Enum)this.Object).ToString(format);
        case VariantType.Object:
          // Objects ignore the format.
          return Convert.ToString(this.Object, formatProvider);
        case VariantType.Error:
          return "Error";
        default:
          throw new ArgumentOutOfRangeException();
      }
    }
    #endregion
    #region Parse string into variant formats

    /// <summary>
    /// Parses a string into a date using the <see cref="CultureInfo.InvariantCulture"/> culture. This method may include a time, but does not parse
    /// a local time.
    /// </summary>
    /// <returns>The date read from the string.</returns>
    private DateTime ParseDate()
    {
      try
      {
        // Invariant parse. Unlike the Try helpers, a failure throws FormatException enriched with
        // the operation name and operand for callers that report evaluation errors.
        return Convert.ToDateTime(this.Str, CultureInfo.InvariantCulture);
      }
      catch (FormatException e)
      {
        // Adds the operation name and the operand under fixed keys. The bare throw then rethrows
        // the same exception with its original stack trace.
        e.Data.Add("OperationName", "ParseDate");
        e.Data.Add("Operands", new Variant[] { this });
        throw;
      }
    }

    /// <summary>
    /// Parses a Variant into a boolean. True/False or Double are accepted.
    /// </summary>
    /// <returns>The bool value.</returns>
    private bool ParseBoolean()
    {
      double d;
      // NumberStyles.Any also accepts currency symbols, parentheses and thousands separators, so
      // "(1)" reads as -1 and gives true.
      if (double.TryParse(Str, NumberStyles.Any, CultureInfo.InvariantCulture, out d))
        return d != 0.0;

      try
      {
        return Convert.ToBoolean(Str, CultureInfo.InvariantCulture);
      }
      catch (FormatException e)
      {
        e.Data.Add("OperationName", "ParseBoolean");
        e.Data.Add("Operands", new Variant[] { this });
        throw;
      }
    }

    /// <summary>
    /// Parses a string into a TimeSpan.
    /// </summary>
    /// <returns>The TimeSpan value.</returns>
    private TimeSpan ParseTimeSpan()
    {
      try
      {
        // Parses with the current culture, so the same text can succeed or fail depending on the
        // thread culture, unlike the invariant TryConvertToTimeSpan.
        return TimeSpan.Parse(Str);
      }
      catch (FormatException e)
      {
        e.Data.Add("OperationName", "ParseTimeSpan");
        e.Data.Add("Operands", new Variant[] { this });
        throw;
      }
    }

    /// <summary>
    /// Parses a string into a double.
    /// </summary>
    /// <returns>The double value.</returns>
    private double ParseDouble()
    {
      try
      {
        return Convert.ToDouble(Str, CultureInfo.InvariantCulture);
      }
      catch (FormatException e)
      {
        e.Data.Add("OperationName", "ParseDouble");
        e.Data.Add("Operands", new Variant[] { this });
        throw;
      }
    }

    /// <summary>
    /// Parses a string into a double.
    /// </summary>
    /// <returns>The double value.</returns>
    private double ParseFloat()
    {
      try
      {
        // Only FormatException is enriched. Any other exception from the conversion propagates
        // without the added data.
        return Variant.ToDouble(Convert.ToSingle(Str, CultureInfo.InvariantCulture));
      }
      catch (FormatException e)
      {
        e.Data.Add("OperationName", "ParseFloat");
        e.Data.Add("Operands", new Variant[] { this });
        throw;
      }
    }

    /// <summary>
    /// Parses a string into a decimal.
    /// </summary>
    /// <returns>The decimal value.</returns>
    private decimal ParseDecimal()
    {
      try
      {
        // Convert.ToDecimal uses NumberStyles.Number, which has no exponent, so "1e2" fails here
        // even though TryParseDecimal accepts it.
        return Convert.ToDecimal(Str, CultureInfo.InvariantCulture);
      }
      catch (FormatException e)
      {
        e.Data.Add("OperationName", "ParseDecimal");
        e.Data.Add("Operands", new Variant[] { this });
        throw;
      }
    }
    #endregion

    /// <summary>
    /// Converts the given object to a Variant and compares this instance with it.
    /// </summary>
    /// <param name="obj">The value to compare with</param>
    /// <returns>
    /// 0 if equal, a negative value if this instance is smaller, a positive value if it is greater
    /// </returns>
    public int CompareTo(object obj)
    {
      // Objects are wrapped first, so comparisons against raw CLR values follow the same
      // cross-type rules and exceptions as comparing two Variants.
      return this.CompareTo(Variant.FromObject(obj));
    }
  }

}
