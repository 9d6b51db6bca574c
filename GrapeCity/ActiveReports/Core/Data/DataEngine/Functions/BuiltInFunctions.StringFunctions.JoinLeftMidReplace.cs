/*
 * Adapts VB-style string functions from the Strings helper to Variant arguments for the expression
 * engine. Each method switches on the Variant type tag, passes an error Variant back unchanged,
 * turns other values into strings or integer counts, and wraps the helper's result in a new
 * Variant. Arguments are examined left to right, so the leftmost error argument is returned.
 * Fixed-arity overloads branch by type, while the array overloads of Mid and Replace take a
 * variable argument list and convert one argument at a time. Most count arguments not already
 * Int32 or Boolean are converted through decimal to int.
 */
namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    using System;
    using GrapeCity.Enterprise.Data.Expressions.Evaluation;
    using GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked;
    using GrapeCity.Enterprise.Data.VisualBasicReplacement;

    internal static partial class BuiltInFunctions
    {
        private static partial class StringFunctions
        {
            /// <summary>
            /// Joins an array with a single space. A value whose type is neither Array nor Object
            /// comes back unchanged, as does an object that is neither string[] nor object[]. A
            /// null object yields JoinArgumentNullError instead of throwing.
            /// </summary>
            public static Variant Join(Variant v0)
            {
                switch (v0.Type)
                {
                    default:
                        return v0;
                    case VariantType.Error:
                        return v0;

                    case VariantType.Array:
                    case VariantType.Object:
                        // string[] is matched before object[]. Because of array covariance a
                        // string[] would also match object[], so this order sends it to the string
                        // overload of Join.
                        switch (v0.ToObject())
                        {
                            case string[] strings:
                                return new Variant(Strings.Join(strings, " "));
                            case object[] values:
                                return new Variant(Strings.Join(values, " "));
                            case null:
                                return JoinArgumentNullError;
                            default:
                                return v0;
                        }
                }
            }

            /// <summary>
            /// Same as the one-argument Join, but v1 supplies the separator. v0 is checked before
            /// v1, so an error in v1 is returned only when v0 is a string[] or object[]. For
            /// example, {"a","b"} with separator "-" gives "a-b".
            /// </summary>
            public static Variant Join(Variant v0, Variant v1)
            {
                switch (v0.Type)
                {
                    default:
                        return v0;
                    case VariantType.Error:
                        return v0;

                    case VariantType.Array:
                    case VariantType.Object:
                        switch (v0.ToObject())
                        {
                            case string[] strings:
                                switch (v1.Type)
                                {
                                    default:
                                        // A separator that is not a String is turned into text
                                        // with ToString, so a number such as 5 joins {"a","b"}
                                        // into "a5b".
                                        return new Variant(Strings.Join(strings, v1.ToString()));
                                    case VariantType.String:
                                        return new Variant(Strings.Join(strings, v1.GetStringUnchecked()));
                                    case VariantType.Error:
                                        return v1;
                                }
                            case object[] values:
                                switch (v1.Type)
                                {
                                    default:
                                        return new Variant(Strings.Join(values, v1.ToString()));
                                    case VariantType.String:
                                        return new Variant(Strings.Join(values, v1.GetStringUnchecked()));
                                    case VariantType.Error:
                                        return v1;
                                }
                            case null:
                                return JoinArgumentNullError;
                            default:
                                return v0;
                        }
                }
            }

            /// <summary>
            /// Lowercases the text form of any value. Booleans are first spelled out as "True" or
            /// "False", so the result is "true" or "false".
            /// </summary>
            public static Variant LCase(Variant v0)
            {
                switch (v0.Type)
                {
                    default:
                        // Error is not a case of the outer switch, so it is caught here before
                        // ToString would turn it into text.
                        return v0 switch
                        {
                        { Type: VariantType.Error } => v0,
                        _ => new Variant(Strings.LCase(v0.ToString()))
                        };
                    case VariantType.Boolean:
                        // A Boolean is read from its Int64 payload, and any nonzero value counts
                        // as true.
                        return new Variant(Strings.LCase(v0.GetInt64Unchecked() != 0 ? bool.TrueString : bool.FalseString));
                    case VariantType.String:
                        return new Variant(Strings.LCase(v0.GetStringUnchecked()));
                }
            }

            /// <summary>
            /// Returns the leading characters of v0. The count is 1 or 0 for a Boolean and is read
            /// directly for Int32. Any other type is converted to decimal and then cast to int,
            /// which truncates toward zero, so 2.7 becomes 2.
            /// </summary>
            public static Variant Left(Variant v0, Variant v1)
            {
                switch (v0.Type)
                {
                    default:
                        return v1.Type switch
                        {
                        VariantType.Boolean => new Variant(Strings.Left(v0.ToString(), v1.GetInt64Unchecked() != 0 ? 1 : 0)),
                        VariantType.Int32 => new Variant(Strings.Left(v0.ToString(), v1.GetInt32Unchecked())),
                        VariantType.Error => v1,
                        _ => new Variant(Strings.Left(v0.ToString(), unchecked((int)(decimal)v1)))
                        };
                    // An error in the text argument wins over an error in the count, because the
                    // count is not looked at here.
                    case VariantType.Error:
                        return v0;
                    case VariantType.String:
                        return v1.Type switch
                        {
                        VariantType.Boolean => new Variant(Strings.Left(v0.GetStringUnchecked(), v1.GetInt64Unchecked() != 0 ? 1 : 0)),
                        VariantType.Int32 => new Variant(Strings.Left(v0.GetStringUnchecked(), v1.GetInt32Unchecked())),
                        VariantType.Error => v1,
                        _ => new Variant(Strings.Left(v0.GetStringUnchecked(), unchecked((int)(decimal)v1)))
                        };
                }
            }

            /// <summary>
            /// Each listed numeric, Boolean or DateTime type is unboxed to its CLR type so that the
            /// matching typed Len overload is called. Types not listed go to the object overload,
            /// and an error is returned as is.
            /// </summary>
            public static Variant Len(Variant v0)
            {
                return v0.Type switch
                {
                    VariantType.Boolean => new Variant(Strings.Len((bool)v0)),
                    VariantType.Int32 => new Variant(Strings.Len((int)v0)),
                    VariantType.Int64 => new Variant(Strings.Len((long)v0)),
                    VariantType.UInt64 => new Variant(Strings.Len((ulong)v0)),
                    VariantType.Decimal => new Variant(Strings.Len((decimal)v0)),
                    VariantType.Single => new Variant(Strings.Len((float)v0)),
                    VariantType.Double => new Variant(Strings.Len((double)v0)),
                    VariantType.DateTime => new Variant(Strings.Len((DateTime)v0)),
                    VariantType.String => new Variant(Strings.Len(v0.ToString())),
                    VariantType.Error => v0,
                    _ => new Variant(Strings.Len(v0.ToObject())),
                };
            }

            /// <summary>
            /// Builds the fixed-length result from v0 and v1 with the same argument rules as Left.
            /// Booleans give length 1 or 0, and other non-Int32 counts are truncated through
            /// decimal.
            /// </summary>
            public static Variant LSet(Variant v0, Variant v1)
            {
                switch (v0.Type)
                {
                    default:
                        return v1.Type switch
                        {
                        VariantType.Boolean => new Variant(Strings.LSet(v0.ToString(), v1.GetInt64Unchecked() != 0 ? 1 : 0)),
                        VariantType.Int32 => new Variant(Strings.LSet(v0.ToString(), v1.GetInt32Unchecked())),
                        VariantType.Error => v1,
                        _ => new Variant(Strings.LSet(v0.ToString(), unchecked((int)(decimal)v1)))
                        };
                    case VariantType.Error:
                        return v0;
                    case VariantType.String:
                        return v1.Type switch
                        {
                        VariantType.Boolean => new Variant(Strings.LSet(v0.GetStringUnchecked(), v1.GetInt64Unchecked() != 0 ? 1 : 0)),
                        VariantType.Int32 => new Variant(Strings.LSet(v0.GetStringUnchecked(), v1.GetInt32Unchecked())),
                        VariantType.Error => v1,
                        _ => new Variant(Strings.LSet(v0.GetStringUnchecked(), unchecked((int)(decimal)v1)))
                        };
                }
            }

            /// <summary>
            /// Trims leading spaces from the text form of v0. Booleans become "True" or "False"
            /// first, and errors pass through unchanged.
            /// </summary>
            public static Variant LTrim(Variant v0)
            {
                switch (v0.Type)
                {
                    default:
                        return v0 switch
                        {
                        { Type: VariantType.Error } => v0,
                        _ => new Variant(Strings.LTrim(v0.ToString()))
                        };
                    case VariantType.Boolean:
                        return new Variant(Strings.LTrim(v0.GetInt64Unchecked() != 0 ? bool.TrueString : bool.FalseString));
                    case VariantType.String:
                        return new Variant(Strings.LTrim(v0.GetStringUnchecked()));
                }
            }

            /// <summary>
            /// Two-argument Mid, which takes the text from a start position onward. The start value
            /// is converted as in Left, so a true Boolean gives start 1 and 3.9 gives start 3.
            /// </summary>
            public static Variant Mid(Variant v0, Variant v1)
            {
                switch (v0.Type)
                {
                    default:
                        return v1.Type switch
                        {
                        VariantType.Boolean => new Variant(Strings.Mid(v0.ToString(), v1.GetInt64Unchecked() != 0 ? 1 : 0)),
                        VariantType.Int32 => new Variant(Strings.Mid(v0.ToString(), v1.GetInt32Unchecked())),
                        VariantType.Error => v1,
                        _ => new Variant(Strings.Mid(v0.ToString(), unchecked((int)(decimal)v1)))
                        };
                    case VariantType.Error:
                        return v0;
                    case VariantType.String:
                        return v1.Type switch
                        {
                        VariantType.Boolean => new Variant(Strings.Mid(v0.GetStringUnchecked(), v1.GetInt64Unchecked() != 0 ? 1 : 0)),
                        VariantType.Int32 => new Variant(Strings.Mid(v0.GetStringUnchecked(), v1.GetInt32Unchecked())),
                        VariantType.Error => v1,
                        _ => new Variant(Strings.Mid(v0.GetStringUnchecked(), unchecked((int)(decimal)v1)))
                        };
                }
            }

            /// <summary>
            /// Mid with an explicit length: text, start and length. Fewer than three arguments
            /// throws an ArgumentException, and any arguments after the third are ignored.
            /// </summary>
            public static Variant Mid(Variant[] v)
            {
                if (v.Length < 3)
                {
                    throw new ArgumentException("Wrong arguments count");
                }

                if (v[0].Type == VariantType.Error)
                {
                    return v[0];
                }

                // The text argument is turned into a string with ToString, whatever its type, so
                // numbers and dates are sliced by their text form.
                var v0 = v[0].ToString();
                if (v[1].Type == VariantType.Error)
                {
                    return v[1];
                }

                // Start and length both go through decimal to int. Unlike the two-argument Mid, a
                // Boolean here is converted by that decimal cast, not by the explicit 1 or 0
                // mapping.
                var v1 = unchecked((int)(decimal)v[1]);
                if (v[2].Type == VariantType.Error)
                {
                    return v[2];
                }

                var v2 = unchecked((int)(decimal)v[2]);
                return new Variant(Strings.Mid(v0, v1, v2));
            }

            /// <summary>
            /// Replace with three to six arguments: text, search string, replacement, start, count
            /// and compare method. Leaving out start, count or compare method supplies 1, -1 and
            /// Binary. Fewer than three arguments throws, and arguments past the sixth are ignored.
            /// </summary>
            public static Variant Replace(Variant[] v)
            {
                if (v.Length < 3)
                {
                    throw new ArgumentException("Wrong arguments count");
                }

                if (v[0].Type == VariantType.Error)
                {
                    return v[0];
                }

                var v0 = v[0].ToString();
                if (v[1].Type == VariantType.Error)
                {
                    return v[1];
                }

                var v1 = v[1].ToString();
                if (v[2].Type == VariantType.Error)
                {
                    return v[2];
                }

                var v2 = v[2].ToString();
                // With exactly three arguments the defaults apply, so Replace("aXbX", "X", "-") is
                // passed on as start 1, count -1 and binary comparison.
                if (v.Length == 3)
                {
                    return new Variant(Strings.Replace(v0, v1, v2, 1, -1, CompareMethod.Binary));
                }

                if (v[3].Type == VariantType.Error)
                {
                    return v[3];
                }

                // Start and count use a direct int cast on the Variant rather than the decimal
                // conversion used by Left and Mid.
                var v3 = (int)v[3];
                if (v.Length == 4)
                {
                    return new Variant(Strings.Replace(v0, v1, v2, v3, -1, CompareMethod.Binary));
                }

                if (v[4].Type == VariantType.Error)
                {
                    return v[4];
                }

                var v4 = (int)v[4];
                if (v.Length == 5)
                {
                    return new Variant(Strings.Replace(v0, v1, v2, v3, v4, CompareMethod.Binary));
                }

                if (v[5].Type == VariantType.Error)
                {
                    return v[5];
                }

                // The boxed value is unboxed straight into CompareMethod, so it must hold that
                // enum or a value of its underlying integral type, or the cast throws.
                var v5 = (CompareMethod)v[5].ToObject();
                return new Variant(Strings.Replace(v0, v1, v2, v3, v4, v5));
            }
        }
    }
}
