/*
 * Implements the expression engine's number, percent and date formatting built-ins and its
 * character and substring lookups over Variant values. Each method unwraps its arguments, hands
 * them to the VisualBasicReplacement Strings helpers and wraps the result in a new Variant. Every
 * method checks its arguments for VariantType.Error from left to right and returns the first one
 * it finds unchanged, so an error flows on through the expression instead of raising an exception.
 * String, Int32 and Boolean payloads are read directly through unchecked getters, while other
 * types go through ToString or explicit casts. The Variant[] overloads need at least three
 * arguments and fill any omitted trailing options with defaults.
 */
using System;
using GrapeCity.ActiveReports.Core.Data;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static partial class BuiltInFunctions
    {
        private static partial class StringFunctions
        {
            /// <summary>
            /// The outer switch tests v0 first, so an Error in v0 is returned even when v1 is also
            /// an Error. The format argument is unboxed directly from its ToObject payload to
            /// DateFormat rather than converted.
            /// </summary>
            public static Variant FormatDateTime(Variant v0, Variant v1)
            {
                switch (v0.Type)
                {
                    // The raw 64-bit payload of a Date variant goes to the DateTime(long)
                    // constructor, so it is read as a tick count instead of going through the
                    // Variant-to-DateTime cast used below.
                    case VariantType.Date:
                        if (v1.Type == VariantType.Error) return v1;
                        else
                            return new Variant(Strings.FormatDateTime(
                                new DateTime(v0.GetInt64Unchecked()),
                                (DateFormat)v1.ToObject()));
                    case VariantType.Error:
                        return v0;
                    // Any non-Date, non-Error value relies on Variant's explicit DateTime
                    // conversion, so what it accepts is decided by Variant.
                    default:
                        if (v1.Type == VariantType.Error) return v1;
                        else
                            return new Variant(Strings.FormatDateTime(
                                (DateTime)v0, (DateFormat)v1.ToObject()));
                }
            }

            /// <summary>
            /// Passes -1 as the digit count and UseDefault for all three TriState options, so every
            /// formatting choice is left to Strings.FormatNumber's defaults.
            /// </summary>
            public static Variant FormatNumber(Variant v0)
            {
                if (v0.Type == VariantType.Error) return v0;
                else
                    return new Variant(Strings.FormatNumber(v0.ToObject(), -1,
                        TriState.UseDefault, TriState.UseDefault,
                        TriState.UseDefault));
            }

            /// <summary>
            /// The second argument is the number of decimal digits. The TriState options stay at
            /// UseDefault.
            /// </summary>
            public static Variant FormatNumber(Variant v0, Variant v1)
            {
                if (v0.Type == VariantType.Error) return v0;
                else
                {
                    switch (v1.Type)
                    {
                        // A Boolean digit count becomes 1 for any nonzero payload and 0 otherwise.
                        // For example, FormatNumber(x, True) asks for one decimal place.
                        case VariantType.Boolean:
                            return new Variant(Strings.FormatNumber(v0.ToObject(),
                                v1.GetInt64Unchecked() != 0L ? 1 : 0,
                                TriState.UseDefault, TriState.UseDefault,
                                TriState.UseDefault));
                        case VariantType.Int32:
                            return new Variant(Strings.FormatNumber(v0.ToObject(),
                                v1.GetInt32Unchecked(),
                                TriState.UseDefault, TriState.UseDefault,
                                TriState.UseDefault));
                        case VariantType.Error:
                            return v1;
                        // Any other type, such as Double or String, is turned into the digit count
                        // by Variant's explicit int conversion.
                        default:
                            return new Variant(Strings.FormatNumber(v0.ToObject(),
                                (int)v1, TriState.UseDefault, TriState.UseDefault,
                                TriState.UseDefault));
                    }
                }
            }

            /// <summary>
            /// Argument order is value, digits, then up to three TriState options. Omitted trailing
            /// options become UseDefault.
            /// </summary>
            public static Variant FormatNumber(Variant[] v)
            {
                // A call with fewer than three arguments is rejected by throwing, not by returning
                // an Error variant.
                if (v.Length < 3)
                    throw new ArgumentException("Wrong arguments count");
                if (v[0].Type == VariantType.Error)
                    return v[0];
                else
                {
                    // v[0] is converted before v[1] is checked. The earlier test on v[0] still
                    // keeps left-to-right priority, so the first Error wins.
                    var v0 = v[0].ToObject();
                    if (v[1].Type == VariantType.Error) return v[1];
                    var v1 = (int)v[1];
                    if (v[2].Type == VariantType.Error) return v[2];
                    // The TriState arguments are unboxed straight from their ToObject payloads,
                    // not converted numerically.
                    var v2 = (TriState)v[2].ToObject();
                    // With exactly three arguments the last two options default. For example,
                    // (1234.5, 2, TriState.True) calls FormatNumber(1234.5, 2, True, UseDefault,
                    // UseDefault).
                    if (v.Length == 3)
                        return new Variant(Strings.FormatNumber(v0, v1, v2,
                            TriState.UseDefault, TriState.UseDefault));
                    else
                    {
                        if (v[3].Type == VariantType.Error) return v[3];
                        var v3 = (TriState)v[3].ToObject();
                        if (v.Length == 4)
                            return new Variant(Strings.FormatNumber(v0, v1, v2, v3,
                                TriState.UseDefault));
                        else
                        {
                            // With five or more arguments all five are passed on, and anything
                            // past index 4 is ignored.
                            if (v[4].Type == VariantType.Error) return v[4];
                            var v4 = (TriState)v[4].ToObject();
                            return new Variant(Strings.FormatNumber(v0, v1, v2, v3, v4));
                        }
                    }
                }
            }

            /// <summary>
            /// Same defaults as the single-argument FormatNumber: -1 digits and UseDefault for
            /// every option, but the value is formatted as a percentage.
            /// </summary>
            public static Variant FormatPercent(Variant v0)
            {
                if (v0.Type == VariantType.Error) return v0;
                else
                    return new Variant(Strings.FormatPercent(v0.ToObject(), -1,
                        TriState.UseDefault, TriState.UseDefault,
                        TriState.UseDefault));
            }

            /// <summary>
            /// Same dispatch as the two-argument FormatNumber. A Boolean becomes 1 or 0 digits, an
            /// Int32 is read directly and other types are cast.
            /// </summary>
            public static Variant FormatPercent(Variant v0, Variant v1)
            {
                if (v0.Type == VariantType.Error) return v0;
                else
                {
                    switch (v1.Type)
                    {
                        case VariantType.Boolean:
                            return new Variant(Strings.FormatPercent(v0.ToObject(),
                                v1.GetInt64Unchecked() != 0L ? 1 : 0,
                                TriState.UseDefault, TriState.UseDefault,
                                TriState.UseDefault));
                        case VariantType.Int32:
                            return new Variant(Strings.FormatPercent(v0.ToObject(),
                                v1.GetInt32Unchecked(),
                                TriState.UseDefault, TriState.UseDefault,
                                TriState.UseDefault));
                        case VariantType.Error:
                            return v1;
                        default:
                            return new Variant(Strings.FormatPercent(v0.ToObject(),
                                (int)v1, TriState.UseDefault, TriState.UseDefault,
                                TriState.UseDefault));
                    }
                }
            }

            /// <summary>
            /// Same argument layout, Error priority and defaulting as the Variant[] FormatNumber
            /// overload, with percentage formatting.
            /// </summary>
            public static Variant FormatPercent(Variant[] v)
            {
                if (v.Length < 3)
                    throw new ArgumentException("Wrong arguments count");
                if (v[0].Type == VariantType.Error)
                    return v[0];
                else
                {
                    var v0 = v[0].ToObject();
                    if (v[1].Type == VariantType.Error) return v[1];
                    var v1 = (int)v[1];
                    if (v[2].Type == VariantType.Error) return v[2];
                    var v2 = (TriState)v[2].ToObject();
                    // Exactly three arguments: the fourth and fifth options default to UseDefault.
                    if (v.Length == 3)
                        return new Variant(Strings.FormatPercent(v0, v1, v2,
                            TriState.UseDefault, TriState.UseDefault));
                    else
                    {
                        if (v[3].Type == VariantType.Error) return v[3];
                        var v3 = (TriState)v[3].ToObject();
                        if (v.Length == 4)
                            return new Variant(Strings.FormatPercent(v0, v1, v2, v3,
                                TriState.UseDefault));
                        else
                        {
                            // The fifth option is read only when at least five arguments are
                            // present. Any extra arguments are ignored.
                            if (v[4].Type == VariantType.Error) return v[4];
                            var v4 = (TriState)v[4].ToObject();
                            return new Variant(Strings.FormatPercent(v0, v1, v2, v3, v4));
                        }
                    }
                }
            }

            /// <summary>
            /// Returns the character of v0 at the index given by v1. An Error in v0 is returned
            /// before v1 is looked at.
            /// </summary>
            public static Variant GetChar(Variant v0, Variant v1)
            {
                switch (v0.Type)
                {
                    // A String payload is read directly. Every other case uses v0.ToString(), even
                    // in this branch's default path.
                    case VariantType.String:
                        switch (v1.Type)
                        {
                            // A Boolean index becomes 1 when the payload is nonzero and 0
                            // otherwise, so GetChar(s, True) asks for index 1.
                            case VariantType.Boolean:
                                return new Variant(Strings.GetChar(
                                    v0.GetStringUnchecked(),
                                    v1.GetInt64Unchecked() != 0L ? 1 : 0));
                            case VariantType.Int32:
                                return new Variant(Strings.GetChar(
                                    v0.GetStringUnchecked(),
                                    unchecked((int)v1.GetInt32Unchecked())));
                            case VariantType.Error: return v1;
                            default:
                                // Non-Int32, non-Boolean indexes go through Variant's explicit int
                                // conversion.
                                return new Variant(Strings.GetChar(
                                    v0.ToString(),
                                    (int)v1));
                        }
                    case VariantType.Error: return v0;
                    default:
                        // A non-string, non-Error source is converted with ToString, so numbers or
                        // dates are searched in their text form.
                        switch (v1.Type)
                        {
                            case VariantType.Boolean:
                                return new Variant(Strings.GetChar(
                                    v0.ToString(),
                                    v1.GetInt64Unchecked() != 0L ? 1 : 0));
                            case VariantType.Int32:
                                return new Variant(Strings.GetChar(
                                    v0.ToString(),
                                    v1.GetInt32Unchecked()));
                            case VariantType.Error: return v1;
                            default:
                                return new Variant(Strings.GetChar(
                                    v0.ToString(),
                                    (int)v1));
                        }
                }
            }

            /// <summary>
            /// Searches for v1 inside v0 with CompareMethod.Binary and no start position.
            /// Non-string operands are converted with ToString, and an Error in v0 takes priority
            /// over one in v1.
            /// </summary>
            public static Variant InStr(Variant v0, Variant v1)
            {
                switch (v0.Type)
                {
                    case VariantType.String:
                        switch (v1.Type)
                        {
                            case VariantType.String:
                                return new Variant(Strings.InStr(
                                    v0.GetStringUnchecked(),
                                    v1.GetStringUnchecked(),
                                    CompareMethod.Binary));
                            case VariantType.Error: return v1;
                            default:
                                return new Variant(Strings.InStr(
                                    v0.GetStringUnchecked(),
                                    v1.ToString(),
                                    CompareMethod.Binary));
                        }
                    // An Error in v0 is returned without looking at v1.
                    case VariantType.Error: return v0;
                    default:
                        switch (v1.Type)
                        {
                            case VariantType.String:
                                return new Variant(Strings.InStr(
                                    v0.ToString(),
                                    v1.GetStringUnchecked(),
                                    CompareMethod.Binary));
                            case VariantType.Error: return v1;
                            default:
                                return new Variant(Strings.InStr(
                                    v0.ToString(),
                                    v1.ToString(),
                                    CompareMethod.Binary));
                        }
                }
            }

            /// <summary>
            /// Chooses between two call shapes based on the type of the first argument, since
            /// either a start position or a string may come first.
            /// </summary>
            public static Variant InStr(Variant[] v)
            {
                if (v.Length < 3)
                    throw new ArgumentException("Wrong arguments count");
                // Only an Int32 first argument is taken as a start position, giving (start,
                // string1, string2[, compare]). For example, (2, "abcabc", "c") takes this branch,
                // while a Double 2.0 or an Int64 falls through to the string form below.
                if (v[0].Type == VariantType.Int32)
                {
                    var v0 = (int)v[0];
                    if (v[1].Type == VariantType.Error) return v[1];
                    var v1 = v[1].ToString();
                    if (v[2].Type == VariantType.Error) return v[2];
                    var v2 = v[2].ToString();
                    // Three arguments with a start position default the comparison to
                    // CompareMethod.Binary.
                    if (v.Length == 3)
                        return new Variant(Strings.InStr(v0, v1, v2,
                            CompareMethod.Binary));
                    else
                    {
                        if (v[3].Type == VariantType.Error) return v[3];
                        // The compare method is unboxed directly from the payload. Any arguments
                        // after index 3 are ignored.
                        var v3 = (CompareMethod)v[3].ToObject();
                        return new Variant(Strings.InStr(v0, v1, v2, v3));
                    }
                }
                else
                    if (v[0].Type != VariantType.Error)
                {
                    var v0 = v[0].ToString();
                    if (v[1].Type == VariantType.Error) return v[1];
                    var v1 = v[1].ToString();
                    if (v[2].Type == VariantType.Error) return v[2];
                    // In this shape a third argument is always required as the compare method,
                    // unlike the Int32 shape where it is the second search string.
                    var v2 = (CompareMethod)v[2].ToObject();
                    return new Variant(Strings.InStr(v0, v1, v2));
                }
                else return v[0];
            }

            /// <summary>
            /// Searches backwards for v1 in v0. It passes -1 as the start and CompareMethod.Binary,
            /// and turns non-string operands into strings with ToString.
            /// </summary>
            public static Variant InStrRev(Variant v0, Variant v1)
            {
                switch (v0.Type)
                {
                    case VariantType.String:
                        switch (v1.Type)
                        {
                            case VariantType.String:
                                return new Variant(Strings.InStrRev(
                                    v0.GetStringUnchecked(),
                                    v1.GetStringUnchecked(),
                                    -1, CompareMethod.Binary));
                            case VariantType.Error: return v1;
                            default:
                                return new Variant(Strings.InStrRev(
                                    v0.GetStringUnchecked(),
                                    v1.ToString(),
                                    -1, CompareMethod.Binary));
                        }
                    // An Error in v0 is returned before v1 is examined.
                    case VariantType.Error: return v0;
                    default:
                        switch (v1.Type)
                        {
                            case VariantType.String:
                                return new Variant(Strings.InStrRev(
                                    v0.ToString(),
                                    v1.GetStringUnchecked(),
                                    -1, CompareMethod.Binary));
                            case VariantType.Error: return v1;
                            default:
                                return new Variant(Strings.InStrRev(
                                    v0.ToString(),
                                    v1.ToString(),
                                    -1, CompareMethod.Binary));
                        }
                }
            }

            /// <summary>
            /// Layout is (string1, string2, start[, compare]). Because the start comes third, no
            /// type-based dispatch on v[0] is needed as it is in InStr.
            /// </summary>
            public static Variant InStrRev(Variant[] v)
            {
                if (v.Length < 3)
                    throw new ArgumentException("Wrong arguments count");
                if (v[0].Type == VariantType.Error)
                    return v[0];
                else
                {
                    // Any non-Error first argument is searched in its ToString form.
                    var v0 = v[0].ToString();
                    if (v[1].Type == VariantType.Error) return v[1];
                    var v1 = v[1].ToString();
                    if (v[2].Type == VariantType.Error) return v[2];
                    // The start position is the third argument and goes through Variant's explicit
                    // int conversion.
                    var v2 = (int)v[2];
                    // Exactly three arguments: the comparison defaults to CompareMethod.Binary.
                    if (v.Length == 3)
                        return new Variant(Strings.InStrRev(v0, v1, v2,
                            CompareMethod.Binary));
                    else
                    {
                        if (v[3].Type == VariantType.Error) return v[3];
                        // The compare method is unboxed directly from the fourth argument.
                        // Anything after it is ignored.
                        var v3 = (CompareMethod)v[3].ToObject();
                        return new Variant(Strings.InStrRev(v0, v1, v2, v3));
                    }
                }
            }
        }
    }
}
