/*
 * Exposes VB-style string built-ins (right part, right-justify, trim, space, split, compare,
 * convert, duplicate, reverse, upper case) to the expression engine by unpacking Variant arguments
 * and forwarding them to the Strings helpers. Each method dispatches on the argument Types:
 * strings are read through the unchecked getter, Boolean counts become 1 or 0, and Boolean text
 * becomes bool.TrueString or bool.FalseString. Other types fall back to ToString or an explicit
 * cast. An argument whose Type is Error is returned as the result, and the first such argument in
 * order wins. Array overloads throw ArgumentException when given fewer than three elements.
 */
using System;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked;
using GrapeCity.Enterprise.Data.Expressions.SyntaxSupport;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;
using NumberFormatInfo = GrapeCity.Enterprise.Data.VisualBasicReplacement.NumberFormatInfo;
using System.Resources;
using GrapeCity.Enterprise.Data.Expressions;
using Random = GrapeCity.Enterprise.Data.VisualBasicReplacement.Random;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal static partial class BuiltInFunctions
	{
		private static partial class StringFunctions
		{
			/// <summary>
			/// The first argument is the text and the second is the count. The outer branch only
			/// decides how the text is read, and both inner switches then decide how the count is
			/// read.
			/// </summary>
			public static Variant Right(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.String)
				{
					switch (v1.Type)
					{
						case VariantType.Boolean:
							// A Boolean count is read as an integer, so any non-zero value asks
							// for one character and zero asks for none.
							return new Variant(Strings.Right(v0.GetStringUnchecked(), v1.GetInt64Unchecked() != 0 ? 1 : 0));
						case VariantType.Int32:
							return new Variant(Strings.Right(v0.GetStringUnchecked(), v1.GetInt32Unchecked()));
						default:
							// Even with valid text, an Error count is returned as the result
							// rather than being converted.
							if (v1.Type == VariantType.Error)
							{
								return v1;
							}
							// Any other count type, such as a floating value, goes through the
							// Variant's explicit int conversion.
							return new Variant(Strings.Right(v0.ToString(), (int)v1));
					}
				}
				// A non-string first argument that is an Error is returned before the count is
				// inspected, so it takes precedence over an Error in the second argument.
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				switch (v1.Type)
				{
					case VariantType.Boolean:
						return new Variant(Strings.Right(v0.ToString(), v1.GetInt64Unchecked() != 0 ? 1 : 0));
					case VariantType.Int32:
						return new Variant(Strings.Right(v0.ToString(), v1.GetInt32Unchecked()));
					default:
						if (v1.Type == VariantType.Error)
						{
							return v1;
						}
						return new Variant(Strings.Right(v0.ToString(), (int)v1));
				}
			}

			/// <summary>
			/// Mirrors Right's dispatch and error precedence exactly; only the Strings helper
			/// called differs.
			/// </summary>
			public static Variant RSet(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.String)
				{
					switch (v1.Type)
					{
						case VariantType.Boolean:
							return new Variant(Strings.RSet(v0.GetStringUnchecked(), v1.GetInt64Unchecked() != 0 ? 1 : 0));
						case VariantType.Int32:
							return new Variant(Strings.RSet(v0.GetStringUnchecked(), v1.GetInt32Unchecked()));
						default:
							if (v1.Type == VariantType.Error)
							{
								return v1;
							}
							return new Variant(Strings.RSet(v0.ToString(), (int)v1));
					}
				}
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				switch (v1.Type)
				{
					case VariantType.Boolean:
						return new Variant(Strings.RSet(v0.ToString(), v1.GetInt64Unchecked() != 0 ? 1 : 0));
					case VariantType.Int32:
						return new Variant(Strings.RSet(v0.ToString(), v1.GetInt32Unchecked()));
					default:
						if (v1.Type == VariantType.Error)
						{
							return v1;
						}
						return new Variant(Strings.RSet(v0.ToString(), (int)v1));
				}
			}

			/// <summary>
			/// A Boolean argument is turned into the text "True" or "False" before trimming, rather
			/// than being passed through ToString.
			/// </summary>
			public static Variant RTrim(Variant v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return new Variant(Strings.RTrim(v0.GetInt64Unchecked() != 0 ? bool.TrueString : bool.FalseString));
					case VariantType.String:
						return new Variant(Strings.RTrim(v0.GetStringUnchecked()));
					default:
						if (v0.Type == VariantType.Error)
						{
							return v0;
						}
						return new Variant(Strings.RTrim(v0.ToString()));
				}
			}

			/// <summary>
			/// The single argument is a length: a Boolean asks for one space or none, and other
			/// non-Int32 types are cast to int.
			/// </summary>
			public static Variant Space(Variant v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return new Variant(Strings.Space(v0.GetInt64Unchecked() != 0 ? 1 : 0));
					case VariantType.Int32:
						return new Variant(Strings.Space(v0.GetInt32Unchecked()));
					default:
						if (v0.Type == VariantType.Error)
						{
							return v0;
						}
						return new Variant(Strings.Space((int)v0));
				}
			}

			/// <summary>
			/// With one argument the text is split on a single space character, with limit -1 and
			/// binary comparison.
			/// </summary>
			public static Variant Split(Variant v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return Variant.FromObject(Strings.Split(v0.GetInt64Unchecked() != 0 ? bool.TrueString : bool.FalseString, " ", -1, CompareMethod.Binary));
					case VariantType.String:
						return Variant.FromObject(Strings.Split(v0.GetStringUnchecked(), " ", -1, CompareMethod.Binary));
					default:
						if (v0.Type == VariantType.Error)
						{
							return v0;
						}
						return Variant.FromObject(Strings.Split(v0.ToString(), " ", -1, CompareMethod.Binary));
				}
			}

			/// <summary>
			/// The second argument is the delimiter, and a non-string delimiter is converted with
			/// ToString. An Error in the text is checked before the delimiter is examined.
			/// </summary>
			public static Variant Split(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.String)
				{
					if (v1.Type == VariantType.String)
					{
						return Variant.FromObject(Strings.Split(v0.GetStringUnchecked(), v1.GetStringUnchecked(), -1, CompareMethod.Binary));
					}
					if (v1.Type == VariantType.Error)
					{
						return v1;
					}
					return Variant.FromObject(Strings.Split(v0.GetStringUnchecked(), v1.ToString(), -1, CompareMethod.Binary));
				}
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				if (v1.Type == VariantType.String)
				{
					return Variant.FromObject(Strings.Split(v0.ToString(), v1.GetStringUnchecked(), -1, CompareMethod.Binary));
				}
				if (v1.Type == VariantType.Error)
				{
					return v1;
				}
				return Variant.FromObject(Strings.Split(v0.ToString(), v1.ToString(), -1, CompareMethod.Binary));
			}

			/// <summary>
			/// Expects text, delimiter and limit, with an optional fourth compare method; elements
			/// past the fourth are ignored. Each element is checked for Error just before it is
			/// converted, so later elements are never converted once an error is found.
			/// </summary>
			public static Variant Split(Variant[] v)
			{
				if (v.Length < 3)
				{
					throw new ArgumentException("Wrong arguments count");
				}
				if (v[0].Type == VariantType.Error)
				{
					return v[0];
				}
				string v2 = v[0].ToString();
				if (v[1].Type == VariantType.Error)
				{
					return v[1];
				}
				string v3 = v[1].ToString();
				if (v[2].Type == VariantType.Error)
				{
					return v[2];
				}
				// The limit is taken through the Variant's explicit int conversion, whatever its
				// stored type.
				int v4 = (int)v[2];
				if (v.Length == 3)
				{
					// With exactly three elements the comparison defaults to binary, matching the
					// shorter overloads.
					return Variant.FromObject(Strings.Split(v2, v3, v4, CompareMethod.Binary));
				}
				if (v[3].Type == VariantType.Error)
				{
					return v[3];
				}
				// Unboxing to the enum only succeeds when ToObject returns that enum or its
				// underlying integer type; otherwise the cast throws InvalidCastException.
				CompareMethod v5 = (CompareMethod)v[3].ToObject();
				return Variant.FromObject(Strings.Split(v2, v3, v4, v5));

			}

			/// <summary>
			/// Two-argument comparison is always binary; non-string operands are compared by their
			/// ToString text.
			/// </summary>
			public static Variant StrComp(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.String)
				{
					if (v1.Type == VariantType.String)
					{
						return new Variant(Strings.StrComp(v0.GetStringUnchecked(), v1.GetStringUnchecked(), CompareMethod.Binary));
					}
					if (v1.Type == VariantType.Error)
					{
						return v1;
					}
					return new Variant(Strings.StrComp(v0.GetStringUnchecked(), v1.ToString(), CompareMethod.Binary));
				}
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				if (v1.Type == VariantType.String)
				{
					return new Variant(Strings.StrComp(v0.ToString(), v1.GetStringUnchecked(), CompareMethod.Binary));
				}
				if (v1.Type == VariantType.Error)
				{
					return v1;
				}
				return new Variant(Strings.StrComp(v0.ToString(), v1.ToString(), CompareMethod.Binary));
			}

			/// <summary>
			/// Elements past the third are ignored. Unlike Split, the two strings use the Variant's
			/// explicit string conversion instead of ToString.
			/// </summary>
			public static Variant StrComp(Variant[] v)
			{
				if (v.Length < 3)
				{
					throw new ArgumentException("Wrong arguments count");
				}
				if (v[0].Type == VariantType.Error)
				{
					return v[0];
				}
				string str1 = (string)v[0];
				if (v[1].Type == VariantType.Error)
				{
					return v[1];
				}
				string str2 = (string)v[1];
				if (v[2].Type == VariantType.Error)
				{
					return v[2];
				}
				// The compare method is unboxed from the third element, so the same boxed-type
				// rule as in Split applies.
				var compareMethod = (CompareMethod)v[2].ToObject();
				return new Variant(Strings.StrComp(str1, str2, compareMethod));

			}

			/// <summary>
			/// The conversion option is unboxed from the second argument as VbStrConv, and locale 0
			/// is always passed.
			/// </summary>
			public static Variant StrConv(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.String)
				{
					if (v1.Type == VariantType.Error)
					{
						return v1;
					}
					return new Variant(Strings.StrConv(v0.ToString(), (VbStrConv)v1.ToObject(), 0));
				}
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				if (v1.Type == VariantType.Error)
				{
					return v1;
				}
				return new Variant(Strings.StrConv(v0.ToString(), (VbStrConv)v1.ToObject(), 0));
			}

			/// <summary>
			/// The array form adds the locale as the third element, cast to int, so callers can
			/// override the 0 used by the two-argument form.
			/// </summary>
			public static Variant StrConv(Variant[] v)
			{
				if (v.Length < 3)
				{
					throw new ArgumentException("Wrong arguments count");
				}
				if (v[0].Type == VariantType.Error)
				{
					return v[0];
				}
				string str = v[0].ToString();
				if (v[1].Type == VariantType.Error)
				{
					return v[1];
				}
				VbStrConv option = (VbStrConv)v[1].ToObject();
				if (v[2].Type == VariantType.Error)
				{
					return v[2];
				}
				int locale = (int)v[2];
				return new Variant(Strings.StrConv(str, option, locale));
			}

			/// <summary>
			/// Both arguments are checked for Error before any type dispatch, so a first-argument
			/// error always wins.
			/// </summary>
			public static Variant StrDup(Variant v0, Variant v1)
			{
				if (v0.Type == VariantType.Error)
				{
					return v0;
				}
				if (v1.Type == VariantType.Error)
				{
					return v1;
				}
				// An Int32 count with a String source takes the typed StrDup overload. All other
				// combinations pass the source as an object and wrap whatever comes back with
				// FromObject.
				if (v0.Type == VariantType.Int32 && v1.Type == VariantType.String)
				{
					return new Variant(Strings.StrDup((int)v0, (string)v1));
				}

				return Variant.FromObject(Strings.StrDup((int)v0, v1.ToObject()));
			}

			/// <summary>
			/// Same Boolean-to-"True"/"False" rule as RTrim before the text is reversed.
			/// </summary>
			public static Variant StrReverse(Variant v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return new Variant(Strings.StrReverse(v0.GetInt64Unchecked() != 0 ? bool.TrueString : bool.FalseString));
					case VariantType.String:
						return new Variant(Strings.StrReverse(v0.GetStringUnchecked()));
					default:
						if (v0.Type == VariantType.Error)
						{
							return v0;
						}
						return new Variant(Strings.StrReverse(v0.ToString()));
				}
			}

			/// <summary>
			/// Same dispatch as RTrim; only the Strings helper called differs.
			/// </summary>
			public static Variant Trim(Variant v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return new Variant(Strings.Trim(v0.GetInt64Unchecked() != 0 ? bool.TrueString : bool.FalseString));
					case VariantType.String:
						return new Variant(Strings.Trim(v0.GetStringUnchecked()));
					default:
						if (v0.Type == VariantType.Error)
						{
							return v0;
						}
						return new Variant(Strings.Trim(v0.ToString()));
				}
			}

			/// <summary>
			/// Same dispatch as RTrim; a Boolean therefore upper-cases "True" or "False".
			/// </summary>
			public static Variant UCase(Variant v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return new Variant(Strings.UCase(v0.GetInt64Unchecked() != 0 ? bool.TrueString : bool.FalseString));
					case VariantType.String:
						return new Variant(Strings.UCase(v0.GetStringUnchecked()));
					default:
						if (v0.Type == VariantType.Error)
						{
							return v0;
						}
						return new Variant(Strings.UCase(v0.ToString()));
				}
			}
		}
	}
}
