/*
 * Wraps string pattern matching and random-number helpers so expressions can call them on Variant
 * values. Each matching function checks its operands in order and returns the first Error-typed
 * operand unchanged instead of matching. Otherwise it turns the operands into strings, hands them
 * to Strings.StrLike, StrLikeBinary or StrLikeText, and wraps the result in a new Variant. The
 * random functions pass straight through to VBMath.Rnd.
 */
namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    using GrapeCity.Enterprise.Data.Expressions.Evaluation;
    using GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked;
    using GrapeCity.Enterprise.Data.VisualBasicReplacement;
    using System;

    internal static partial class BuiltInFunctions
    {
        private static partial class StringFunctions
        {
            /// <summary>
            /// Expects the value, the pattern and a compare method in that order; elements beyond
            /// the third are ignored.
            /// </summary>
            public static Variant StrLike(Variant[] v)
            {
                // Too few arguments throws an exception rather than returning an error Variant
                // like the other checks below.
                if (v.Length < 3)
                {
                    throw new ArgumentException("Wrong arguments count");
                }
                if (v[0].Type == VariantType.Error)
                {
                    return v[0];
                }
                string valueStr = (string) v[0];
                if (v[1].Type == VariantType.Error)
                {
                    return v[1];
                }
                string stringUnchecked = (string) v[1];
                if (v[2].Type == VariantType.Error)
                {
                    return v[2];
                }
                // The third argument's underlying object is cast to the CompareMethod enum, so it
                // must unbox to that enum or its underlying integer type, or the cast throws.
                CompareMethod objectValueAsE = (CompareMethod) v[2].ToObject();
                return new Variant(Strings.StrLike(valueStr, stringUnchecked, objectValueAsE));
            }

            /// <summary>
            /// String-typed operands are read directly with GetStringUnchecked, and any other
            /// non-error type goes through ToString. When both are errors, v0 is returned because
            /// it is tested first.
            /// </summary>
            public static Variant StrLikeBinary(Variant v0, Variant v1)
            {
                if (v0.Type == VariantType.String)
                {
                    if (v1.Type == VariantType.String)
                    {
                        return new Variant(Strings.StrLikeBinary(v0.GetStringUnchecked(), v1.GetStringUnchecked()));
                    }
                    if (v1.Type == VariantType.Error)
                    {
                        return v1;
                    }
                    return new Variant(Strings.StrLikeBinary(v0.GetStringUnchecked(), v1.ToString()));
                }
                if (v0.Type == VariantType.Error)
                {
                    return v0;
                }
                if (v1.Type == VariantType.String)
                {
                    return new Variant(Strings.StrLikeBinary(v0.ToString(), v1.GetStringUnchecked()));
                }
                if (v1.Type == VariantType.Error)
                {
                    return v1;
                }
                return new Variant(Strings.StrLikeBinary(v0.ToString(), v1.ToString()));
            }

            /// <summary>
            /// Same branching as StrLikeBinary; only the Strings method called differs.
            /// </summary>
            public static Variant StrLikeText(Variant v0, Variant v1)
            {
                if (v0.Type == VariantType.String)
                {
                    if (v1.Type == VariantType.String)
                    {
                        return new Variant(Strings.StrLikeText(v0.GetStringUnchecked(), v1.GetStringUnchecked()));
                    }
                    if (v1.Type == VariantType.Error)
                    {
                        return v1;
                    }
                    return new Variant(Strings.StrLikeText(v0.GetStringUnchecked(), v1.ToString()));
                }
                if (v0.Type == VariantType.Error)
                {
                    return v0;
                }
                if (v1.Type == VariantType.String)
                {
                    return new Variant(Strings.StrLikeText(v0.ToString(), v1.GetStringUnchecked()));
                }
                if (v1.Type == VariantType.Error)
                {
                    return v1;
                }
                return new Variant(Strings.StrLikeText(v0.ToString(), v1.ToString()));
            }

            /// <summary>
            /// Built once and reused, each tagged with its function name and the ArgumentNull code.
            /// </summary>
            private static readonly Variant JoinArgumentNullError = Variant.CreateError("Value cannot be null.", ErrorCode.ArgumentNull, "Join");
            private static readonly Variant FilterArgumentNullError = Variant.CreateError("Value cannot be null.", ErrorCode.ArgumentNull, "Filter");
        }

        private static class RandomFunctions
        {
            public static Variant Rnd() => 
                new Variant(VBMath.Rnd());

            /// <summary>
            /// The Variant is explicitly converted to float for this overload, with no Error check
            /// here, unlike the string functions.
            /// </summary>
            public static Variant Rnd(Variant v) => 
                new Variant(VBMath.Rnd((float) v));
        }
    }
}
