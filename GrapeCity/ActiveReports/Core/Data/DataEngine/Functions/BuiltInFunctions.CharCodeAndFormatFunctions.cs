/*
 * Exposes a set of math, character-code, filtering and formatting functions to the expression
 * engine, each taking and returning Variant values. Every function first checks its arguments'
 * variant types: an Error variant is returned unchanged instead of being computed on, so errors
 * travel through nested expressions. Arguments that pass are converted or unwrapped with the
 * unchecked accessors and handed to the matching .NET Math or VisualBasicReplacement.Strings
 * routine, and the result is wrapped back into a Variant. The array overloads check arguments
 * strictly left to right, and missing trailing options fall back to defaults.
 */
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;
using System;
using val = GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant;
using fnNumber=GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked.VariantUncheckedExtensions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal static partial class BuiltInFunctions
	{
		private static partial class MathFunctions
		{
			/// <summary>
			/// Converts the argument to a double variant first, so a failed conversion comes back
			/// as that error rather than an exception.
			/// </summary>
			public static val Tan(val v0)
			{
				val v1 = v0.ToDoubleVariant();
				return v1.IsError ? v1 :
					new val(Math.Tan(fnNumber.GetDoubleUnchecked(v1)));
			}

			/// <summary>
			/// Same pattern as Tan: convert to double, propagate an error, otherwise apply
			/// Math.Tanh to the unwrapped value.
			/// </summary>
			public static val Tanh(val v0)
			{
				val v1 = v0.ToDoubleVariant();
				return v1.IsError ? v1 :
					new val(Math.Tanh(fnNumber.GetDoubleUnchecked(v1)));
			}

			/// <summary>
			/// Holds the double value of pi, matching Math.PI.
			/// </summary>
			public static val PI = new val(3.141592653589793d);

			/// <summary>
			/// Both operands are narrowed to Int32 before multiplying, and the first argument's
			/// error is reported before the second is converted. Math.BigMul returns the full Int64
			/// product, so 2147483647 times 2 gives 4294967294 instead of overflowing.
			/// </summary>
			public static val BigMul(val v0, val v1)
			{
				val v2 = v0.ToIntVariant();
				if (v2.IsError)
				{
					return v2;
				}
				val v3 = v1.ToIntVariant();
				if (v3.IsError)
				{
					return v3;
				}
				return new val(Math.BigMul(fnNumber.GetInt32Unchecked(
					v2), fnNumber.GetInt32Unchecked(v3)));
			}

			/// <summary>
			/// Holds the double value of e, matching Math.E.
			/// </summary>
			public static val EulerNumber = new val(2.718281828459045d);

			/// <summary>
			/// Unlike the % operator, Math.IEEERemainder rounds the quotient to the nearest
			/// integer: 10 and 3 give 1, but 11 and 3 give -1 because 11/3 rounds to 4 and 11 - 12
			/// = -1.
			/// </summary>
			public static val IEEERemainder(val v0, val v1)
			{
				val v2 = v0.ToDoubleVariant();
				if (v2.IsError)
				{
					return v2;
				}
				val v3 = v1.ToDoubleVariant();
				if (v3.IsError)
				{
					return v3;
				}
				return new val(Math.IEEERemainder(
					fnNumber.GetDoubleUnchecked(v2), fnNumber.
						GetDoubleUnchecked(v3)));
			}
		}

		private static partial class StringFunctions
		{
			/// <summary>
			/// A Boolean is read through its Int64 storage and becomes code 1 for true or 0 for
			/// false; Int32 values are used directly; all other types go through the Variant's
			/// explicit Int32 conversion.
			/// </summary>
			public static val Chr(val v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Chr(
							fnNumber.GetInt64Unchecked(v0) != 0L ?
							  1 : 0));
					case VariantType.Int32:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Chr(
							fnNumber.GetInt32Unchecked(v0)));
					case VariantType.Error:
						return v0;
					default:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Chr(
							(Int32)v0));
				}
			}

			/// <summary>
			/// Follows the same type dispatch as Chr, but passes the code to ChrW instead.
			/// </summary>
			public static val ChrW(val v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.ChrW(
							fnNumber.GetInt64Unchecked(v0) != 0L ?
							  1 : 0));
					case VariantType.Int32:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.ChrW(
							fnNumber.GetInt32Unchecked(v0)));
					case VariantType.Error:
						return v0;
					default:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.ChrW(
							(Int32)v0));
				}
			}

			/// <summary>
			/// Only Null and Object variants can hold a source array; an Error source is returned
			/// as is, and any other type yields FilterArgumentNullError. Matching always keeps the
			/// elements that contain the text and compares them in binary mode.
			/// </summary>
			public static val Filter(val v0, val v1)
			{
				VariantType v4 = v0.Type;

				switch (v4)
				{
					case VariantType.Null:
					case VariantType.Object:
						{
							// The match text's error is checked before the source is inspected, so
							// an error in the second argument wins over a null source.
							if (v1.Type == VariantType.Error)
							{
								return v1;
							}
							String v6 = v1.Type == VariantType.String ?
								fnNumber.GetStringUnchecked(v1) : v1.ToString();
							Object v5 = v0.ToObject();
							// String[] is tested before Object[] because array covariance would
							// also let a String[] match the Object[] cast, which would select the
							// other Strings.Filter overload.
							String[] a0 = v5 as String[];
							if (a0 != null)
							{
								return val.FromObject(
									GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Filter(a0, v6, true,
										CompareMethod.Binary));
							}
							Object[] a1 = v5 as Object[];
							if (a1 != null)
							{
								return val.FromObject(
									GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Filter(a1, v6, true,
										CompareMethod.Binary));
							}
							// A null object means there is no array to filter, while a non-null
							// object that is not an array is handed back unchanged.
							if (v5 is null)
							{
								return FilterArgumentNullError;
							}
							return v0;
						}
					case VariantType.Error:
						return v0;
					default:
						return FilterArgumentNullError;
				}
			}

			/// <summary>
			/// Takes source, match text, include flag and an optional compare method. Fewer than
			/// three arguments throws instead of returning an error variant. Any arguments after
			/// the fourth are ignored.
			/// </summary>
			public static val Filter(val[] v)
			{
				if (v.Length < 3)
				  throw new System.ArgumentException("Wrong arguments count");

				// A source that is neither String[] nor Object[] is returned as the result, so an
				// error in the first argument propagates through this same path.
				Object v6 = v[0].ToObject();
				String[] a4 = v6 as String[];
				if (a4 != null)
				{
					if (v[1].Type == VariantType.Error)
					  return v[1];
					String v7 = v[1].ToString();
					if (v[2].Type == VariantType.Error)
					  return v[2];
					// The include flag goes through the Variant's explicit Boolean conversion;
					// with exactly three arguments the comparison defaults to Binary.
					Boolean v8 = (Boolean)v[2];
					if (v.Length == 3)
					  return
						val.FromObject(
							GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Filter(a4, v7, v8, CompareMethod.Binary));
					if (v[3].Type == VariantType.Error)
					  return v[3];
					// The fourth argument must unwrap to a CompareMethod value, because ToObject's
					// result is cast directly.
					GrapeCity.Enterprise.Data.VisualBasicReplacement.CompareMethod v9 = (
						GrapeCity.Enterprise.Data.VisualBasicReplacement.CompareMethod)v[3].ToObject();
					return
						val.FromObject(
							GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Filter(a4, v7, v8, v9));
				}
				// This branch repeats the String[] branch step for step, but for object arrays.
				Object[] a5 = v6 as Object[];
				if (a5 != null)
				{
					if (v[1].Type == VariantType.Error)
					  return v[1];
					String v7 = v[1].ToString();
					if (v[2].Type == VariantType.Error)
					  return v[2];
					Boolean v8 = (Boolean)v[2];
					if (v.Length == 3)
					  return
						val.FromObject(
							GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Filter(a5, v7, v8, CompareMethod.Binary));
					if (v[3].Type == VariantType.Error)
					  return v[3];
					GrapeCity.Enterprise.Data.VisualBasicReplacement.CompareMethod v9 = (
						GrapeCity.Enterprise.Data.VisualBasicReplacement.CompareMethod)v[3].ToObject();
					return
						val.FromObject(
							GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Filter(a5, v7, v8, v9));
				}
				return v[0];
			}

			/// <summary>
			/// The value's error is checked before the format's, so when both are errors the first
			/// argument is returned.
			/// </summary>
			public static val Format(val v0, val v1)
			{
				VariantType v5 = v0.Type;

				if (v5 == VariantType.Error)
				  return v0;

				switch (v1.Type)
				{
					case VariantType.Boolean:
						// A Boolean format argument is turned into the text "True" or "False" and
						// used as the format string.
						return
							new val(
								GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Format(v0.ToObject(),
								  fnNumber.GetInt64Unchecked(v1) != 0L ? bool.TrueString :
									bool.FalseString));
					case VariantType.String:
						return
							new val(
								GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Format(v0.ToObject(),
								  fnNumber.GetStringUnchecked(v1)));
					case VariantType.Error:
						return v1;
					default:
						return
							new val(
								GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Format(v0.ToObject(),
								  v1.ToString()));
				}
			}
			/// <summary>
			/// Passes -1 as the digit count and UseDefault for the three TriState options. A
			/// Boolean is formatted from its "True"/"False" text, a String from its text, and any
			/// other type from its boxed object.
			/// </summary>
			public static val FormatCurrency(val v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return
							new val(
								GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatCurrency(
								  fnNumber.GetInt64Unchecked(v0) != 0L ? bool.TrueString :
								  bool.FalseString, -1, TriState.UseDefault, TriState.UseDefault,
								  TriState.UseDefault));
					case VariantType.String:
						return
							new val(
								GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatCurrency(fnNumber.
									GetStringUnchecked(v0), -1, TriState.UseDefault,
								  TriState.UseDefault, TriState.UseDefault));
					case VariantType.Error:
						return v0;
					default:
						return
							new val(
								GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatCurrency(v0.
									ToObject(), -1, TriState.UseDefault, TriState.UseDefault,
								  TriState.UseDefault));
				}
			}

			/// <summary>
			/// The second argument is the digit count: a Boolean gives 1 or 0, an Int32 is used as
			/// is, and other types go through the explicit Int32 conversion.
			/// </summary>
			public static val FormatCurrency(val v0, val v1)
			{
				VariantType v5 = v0.Type;

				if (v5 == VariantType.Error)
				  return v0;

				switch (v1.Type)
				{
					case VariantType.Boolean:
						return new val(
							GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatCurrency(v0.
									ToObject(), fnNumber.GetInt64Unchecked(v1) != 0L ? 1 : 0,
								  TriState.UseDefault, TriState.UseDefault, TriState.UseDefault));
					case VariantType.Int32:
						return new val(
							GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatCurrency(v0.
									ToObject(), fnNumber.GetInt32Unchecked(v1),
								  TriState.UseDefault, TriState.UseDefault, TriState.UseDefault));
					case VariantType.Error:
						return v1;
					default:
						return new val(
							GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatCurrency(v0.
									ToObject(), (Int32)v1, TriState.UseDefault, TriState.UseDefault,
								  TriState.UseDefault));
				}
			}

			/// <summary>
			/// Expects value, digit count and the first TriState, then up to two more TriStates.
			/// Each argument is error-checked only right before it is used, so the leftmost error
			/// is returned. Arguments that are left out default to UseDefault, and any after the
			/// fifth are ignored.
			/// </summary>
			public static val FormatCurrency(val[] v)
			{
				if (v.Length < 3)
				  throw new System.ArgumentException("Wrong arguments count");
				if (v[0].Type == VariantType.Error)
				  return v[0];

				Object v6 = v[0].ToObject();
				if (v[1].Type == VariantType.Error)
				  return v[1];
				Int32 v7 = (Int32)v[1];
				if (v[2].Type == VariantType.Error)
				  return v[2];
				// TriState arguments must unwrap to a TriState object, because the result of
				// ToObject is cast directly.
				GrapeCity.Enterprise.Data.VisualBasicReplacement.TriState v8 = (
					GrapeCity.Enterprise.Data.VisualBasicReplacement.TriState)v[2].ToObject();
				if (v.Length == 3)
				  return new val(
					  GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatCurrency(v6, v7, v8,
						TriState.UseDefault, TriState.UseDefault));
				if (v[3].Type == VariantType.Error)
				  return v[3];
				GrapeCity.Enterprise.Data.VisualBasicReplacement.TriState v9 = (
					GrapeCity.Enterprise.Data.VisualBasicReplacement.TriState)v[3].ToObject();
				if (v.Length == 4)
				  return new val(
					GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatCurrency(v6, v7, v8,
					  v9,
					TriState.UseDefault));
				if (v[4].Type == VariantType.Error)
				  return v[4];
				GrapeCity.Enterprise.Data.VisualBasicReplacement.TriState v10 = (
					GrapeCity.Enterprise.Data.VisualBasicReplacement.TriState)v[4].ToObject();
				return new val(
					GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatCurrency(v6, v7, v8, v9,
					  v10));
			}

			/// <summary>
			/// A DateTime variant is rebuilt from its Int64 tick storage; other types rely on the
			/// explicit DateTime conversion. Both paths format with GeneralDate.
			/// </summary>
			public static val FormatDateTime(val v0)
			{
				switch (v0.Type)
				{
					case VariantType.DateTime:
						return
							new val(
								GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatDateTime(new DateTime(
									  fnNumber.GetInt64Unchecked(v0)),
								  GrapeCity.Enterprise.Data.VisualBasicReplacement.DateFormat.GeneralDate));
					case VariantType.Error:
						return v0;
					default:
						return
							new val(
								GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.FormatDateTime(
								  (DateTime)v0,
								  GrapeCity.Enterprise.Data.VisualBasicReplacement.DateFormat.GeneralDate));
				}
			}

			/// <summary>
			/// A Boolean is passed to Asc as its "True" or "False" text, a String as its own text,
			/// and any other type as its ToString text.
			/// </summary>
			public static val Asc(val v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Asc(
							fnNumber.GetInt64Unchecked(v0) != 0L ? bool.TrueString :
							  bool.FalseString));
					case VariantType.String:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Asc(fnNumber.
							GetStringUnchecked(v0)));
					case VariantType.Error:
						return v0;
					default:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.Asc(v0.
							ToString()));
				}
			}

			/// <summary>
			/// Same conversions as Asc, but the text is passed to AscW instead.
			/// </summary>
			public static val AscW(val v0)
			{
				switch (v0.Type)
				{
					case VariantType.Boolean:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.AscW(
							fnNumber.GetInt64Unchecked(v0) != 0L ? bool.TrueString :
							  bool.FalseString));
					case VariantType.String:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.AscW(fnNumber.
							GetStringUnchecked(v0)));
					case VariantType.Error:
						return v0;
					default:
						return new val(GrapeCity.Enterprise.Data.VisualBasicReplacement.Strings.AscW(v0.
							ToString()));
				}
			}
		}
	}
}
