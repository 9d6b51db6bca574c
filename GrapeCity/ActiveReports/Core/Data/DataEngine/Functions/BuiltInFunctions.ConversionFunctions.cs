/*
 * Implements the built-in conversion functions of the data engine's expression evaluator; each
 * takes one Variant argument and returns a Variant. The first nested class forwards to the
 * Conversion helpers. Where one exists, it picks a typed overload from the argument's VariantType;
 * otherwise it passes the boxed value from ToObject. The second class does the same with
 * System.Convert, except that an Empty argument comes back unchanged instead of being converted.
 * No method keeps state, so the calls can come in any order.
 */
using System;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;
namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal static partial class BuiltInFunctions
	{
		private static class ConversionFunctions
		{
			/// <summary>
			/// A String argument is cast and goes to the string overload. Every other type, Empty
			/// included, is boxed by ToObject and goes to the object overload. CChar, CByte, CBool,
			/// CDate, CDbl, CInt, CLng, CSng and Val use the same two-way split.
			/// </summary>
			public static Variant CShort(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.CShort((string)v0));
				}
				else
				{
					result = new Variant(Conversion.CShort(v0.ToObject()));
				}
				return result;
			}

			public static Variant CChar(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.CChar((string)v0));
				}
				else
				{
					result = new Variant(Conversion.CChar(v0.ToObject()));
				}
				return result;
			}

			public static Variant CByte(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.CByte((string)v0));
				}
				else
				{
					result = new Variant(Conversion.CByte(v0.ToObject()));
				}
				return result;
			}

			public static Variant CBool(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.CBool((string)v0));
				}
				else
				{
					result = new Variant(Conversion.CBool(v0.ToObject()));
				}
				return result;
			}

			public static Variant CDate(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.CDate((string)v0));
				}
				else
				{
					result = new Variant(Conversion.CDate(v0.ToObject()));
				}
				return result;
			}

			public static Variant CDbl(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.CDbl((string)v0));
				}
				else
				{
					result = new Variant(Conversion.CDbl(v0.ToObject()));
				}
				return result;
			}

			public static Variant CDec(Variant v0)
			{
				// Three routes: Boolean goes to the bool overload and String to the string
				// overload. Every other type falls through both tests to the object overload at
				// the end.
				VariantType variantType = v0.Type;
				if (variantType != VariantType.Boolean)
				{
					if (variantType == VariantType.String)
					{
						return new Variant(Conversion.CDec((string)v0));
					}
				}
				else
				{
					return new Variant(Conversion.CDec((bool)v0));
				}
				return new Variant(Conversion.CDec(v0.ToObject()));
			}

			public static Variant CInt(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.CInt((string)v0));
				}
				else
				{
					result = new Variant(Conversion.CInt(v0.ToObject()));
				}
				return result;
			}

			public static Variant CLng(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.CLng((string)v0));
				}
				else
				{
					result = new Variant(Conversion.CLng(v0.ToObject()));
				}
				return result;
			}

			public static Variant CObj(Variant v0)
			{
				// The Variant itself is passed, not v0.ToObject(). Variant.FromObject, not a
				// constructor, wraps the object that comes back.
				return Variant.FromObject(Conversion.CObj(v0));
			}

			public static Variant CSng(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.CSng((string)v0));
				}
				else
				{
					result = new Variant(Conversion.CSng(v0.ToObject()));
				}
				return result;
			}

			public static Variant CStr(Variant v0)
			{
				// Each listed type is cast to its CLR type so that the matching typed overload is
				// used. String, Enum, Empty and any other type go through the boxed object in the
				// default branch.
				switch (v0.Type)
				{
				case VariantType.Boolean:
					return new Variant(Conversion.CStr((bool)v0));
				case VariantType.Integer:
					return new Variant(Conversion.CStr((int)v0));
				case VariantType.Long:
					return new Variant(Conversion.CStr((long)v0));
				case VariantType.ULong:
					return new Variant(Conversion.CStr((ulong)v0));
				case VariantType.Single:
					return new Variant(Conversion.CStr((float)v0));
				case VariantType.Double:
					return new Variant(Conversion.CStr((double)v0));
				case VariantType.DateTime:
					return new Variant(Conversion.CStr((DateTime)v0));
				case VariantType.Decimal:
					return new Variant(Conversion.CStr((decimal)v0));
				default:
					return new Variant(Conversion.CStr(v0.ToObject()));
				}
			}

			public static Variant Fix(Variant v0)
			{
				switch (v0.Type)
				{
				// Integer and Long values hold no fraction, so they are returned as they are,
				// without a call. ULong is not listed, so it takes the boxed object path.
				case VariantType.Integer:
				case VariantType.Long:
					return v0;
				case VariantType.Single:
					return new Variant(Conversion.Fix((float)v0));
				case VariantType.Double:
					return new Variant(Conversion.Fix((double)v0));
				case VariantType.Decimal:
					return new Variant(Conversion.Fix((decimal)v0));
				default:
					// The object overload's result goes back through Variant.FromObject, so the
					// returned Variant takes its type from that result rather than from a fixed
					// constructor.
					return Variant.FromObject(Conversion.Fix(v0.ToObject()));
				}
			}

			public static Variant Hex(Variant v0)
			{
				// Only the three integer variant types get typed overloads. Single, Double,
				// Decimal, String and the rest are boxed and go to the object overload.
				switch (v0.Type)
				{
				case VariantType.Integer:
					return new Variant(Conversion.Hex((int)v0));
				case VariantType.Long:
					return new Variant(Conversion.Hex((long)v0));
				case VariantType.ULong:
					return new Variant(Conversion.Hex((ulong)v0));
				default:
					return new Variant(Conversion.Hex(v0.ToObject()));
				}
			}

			public static Variant Int(Variant v0)
			{
				switch (v0.Type)
				{
				// Same dispatch as Fix. Integer and Long pass through untouched, floating and
				// decimal types use their typed overloads, and everything else goes through the
				// object path wrapped by FromObject.
				case VariantType.Integer:
				case VariantType.Long:
					return v0;
				case VariantType.Single:
					return new Variant(Conversion.Int((float)v0));
				case VariantType.Double:
					return new Variant(Conversion.Int((double)v0));
				case VariantType.Decimal:
					return new Variant(Conversion.Int((decimal)v0));
				default:
					return Variant.FromObject(Conversion.Int(v0.ToObject()));
				}
			}

			public static Variant Oct(Variant v0)
			{
				switch (v0.Type)
				{
				case VariantType.Integer:
					return new Variant(Conversion.Oct((int)v0));
				case VariantType.Long:
					return new Variant(Conversion.Oct((long)v0));
				case VariantType.ULong:
					return new Variant(Conversion.Oct((ulong)v0));
				default:
					return new Variant(Conversion.Oct(v0.ToObject()));
				}
			}

			public static Variant Str(Variant v0)
			{
				// No dispatch on the type: every argument, String included, is boxed by ToObject
				// before the call.
				return new Variant(Conversion.Str(v0.ToObject()));
			}

			public static Variant Val(Variant v0)
			{
				Variant result;
				if (v0.Type == VariantType.String)
				{
					result = new Variant(Conversion.Val((string)v0));
				}
				else
				{
					result = new Variant(Conversion.Val(v0.ToObject()));
				}
				return result;
			}
		}

		private static partial class ConversionFunctions2
		{
			public static Variant ToBoolean(Variant v0)
			{
				// Empty stays Empty instead of becoming false. Numeric types follow
				// System.Convert: any nonzero value gives true, so 5 gives true and 0 gives false.
				switch (v0.Type)
				{
				case VariantType.Empty:
					return v0;
				case VariantType.Boolean:
					return v0;
				case VariantType.Integer:
					return new Variant(Convert.ToBoolean((int)v0));
				case VariantType.Long:
					return new Variant(Convert.ToBoolean((long)v0));
				case VariantType.ULong:
					return new Variant(Convert.ToBoolean((ulong)v0));
				case VariantType.Single:
					return new Variant(Convert.ToBoolean((float)v0));
				case VariantType.Double:
					return new Variant(Convert.ToBoolean((double)v0));
				case VariantType.Decimal:
					return new Variant(Convert.ToBoolean((decimal)v0));
				case VariantType.DateTime:
					return new Variant(Convert.ToBoolean((DateTime)v0));
				case VariantType.String:
					// Convert.ToBoolean(string) accepts "True" or "False" in any letter case and
					// throws FormatException for other text.
					return new Variant(Convert.ToBoolean((string)v0));
				case VariantType.Enum:
					// Enum takes the same boxed route as the final fallback for types not listed.
					return new Variant(Convert.ToBoolean(v0.ToObject()));
				}
				return new Variant(Convert.ToBoolean(v0.ToObject()));
			}

			public static Variant GetTypeCode(Variant v0)
			{
				// An Empty argument is returned as is. Otherwise the boxed value's TypeCode enum
				// value is wrapped through Variant.FromObject.
				if (v0.Type != VariantType.Empty)
				{
					return Variant.FromObject(Convert.GetTypeCode(v0.ToObject()));
				}
				return v0;
			}

			public static Variant IsDBNull(Variant v0)
			{
				if (v0.Type != VariantType.Empty)
				{
					// Convert.IsDBNull is true only when the boxed object is DBNull.Value. An
					// Empty argument is returned unchanged and is not reported as true or false.
					return new Variant(Convert.IsDBNull(v0.ToObject()));
				}
				return v0;
			}

			public static Variant ToInt32(Variant v0)
			{
				// An Integer passes through unchanged and Empty stays Empty. Floating and decimal
				// inputs use Convert's round-half-to-even, so 2.5 gives 2 and 3.5 gives 4. Values
				// outside the Int32 range throw OverflowException.
				switch (v0.Type)
				{
				case VariantType.Empty:
					return v0;
				case VariantType.Boolean:
					return new Variant(Convert.ToInt32((bool)v0));
				case VariantType.Integer:
					return v0;
				case VariantType.Long:
					// A Long such as 3000000000 is larger than int.MaxValue, so Convert throws
					// OverflowException rather than truncating.
					return new Variant(Convert.ToInt32((long)v0));
				case VariantType.ULong:
					return new Variant(Convert.ToInt32((ulong)v0));
				case VariantType.Single:
					return new Variant(Convert.ToInt32((float)v0));
				case VariantType.Double:
					return new Variant(Convert.ToInt32((double)v0));
				case VariantType.Decimal:
					return new Variant(Convert.ToInt32((decimal)v0));
				case VariantType.String:
					// Convert.ToInt32(string) parses with the current culture and throws
					// FormatException for text that is not an integer.
					return new Variant(Convert.ToInt32((string)v0));
				case VariantType.DateTime:
					return new Variant(Convert.ToInt32((DateTime)v0));
				case VariantType.Enum:
					return new Variant(Convert.ToInt32(v0.ToObject()));
				}
				return new Variant(Convert.ToInt32(v0.ToObject()));
			}

			public static Variant ToInt64(Variant v0)
			{
				// Same shape as ToInt32, with Long now the pass-through case. Integer widens
				// without loss. Doubles round half to even, so -2.5 gives -2.
				switch (v0.Type)
				{
				case VariantType.Empty:
					return v0;
				case VariantType.Boolean:
					return new Variant(Convert.ToInt64((bool)v0));
				case VariantType.Integer:
					return new Variant(Convert.ToInt64((int)v0));
				case VariantType.Long:
					return v0;
				case VariantType.ULong:
					// A ULong above long.MaxValue, for example 10000000000000000000, throws
					// OverflowException.
					return new Variant(Convert.ToInt64((ulong)v0));
				case VariantType.Single:
					return new Variant(Convert.ToInt64((float)v0));
				case VariantType.Double:
					return new Variant(Convert.ToInt64((double)v0));
				case VariantType.Decimal:
					return new Variant(Convert.ToInt64((decimal)v0));
				case VariantType.String:
					return new Variant(Convert.ToInt64((string)v0));
				case VariantType.DateTime:
					return new Variant(Convert.ToInt64((DateTime)v0));
				case VariantType.Enum:
					return new Variant(Convert.ToInt64(v0.ToObject()));
				}
				return new Variant(Convert.ToInt64(v0.ToObject()));
			}

			public static Variant ToUInt64(Variant v0)
			{
				// ULong passes through and Empty stays Empty. Negative inputs of any signed type
				// cannot be represented, so an Integer of -1 or a Double of -3.2 throws
				// OverflowException.
				switch (v0.Type)
				{
				case VariantType.Empty:
					return v0;
				case VariantType.Boolean:
					return new Variant(Convert.ToUInt64((bool)v0));
				case VariantType.Integer:
					return new Variant(Convert.ToUInt64((int)v0));
				case VariantType.Long:
					return new Variant(Convert.ToUInt64((long)v0));
				case VariantType.ULong:
					return v0;
				case VariantType.Single:
					return new Variant(Convert.ToUInt64((float)v0));
				case VariantType.Double:
					// A Double such as -0.4 rounds to 0 first, so Convert returns 0 instead of
					// throwing; -0.6 rounds to -1 and throws.
					return new Variant(Convert.ToUInt64((double)v0));
				case VariantType.Decimal:
					return new Variant(Convert.ToUInt64((decimal)v0));
				case VariantType.String:
					return new Variant(Convert.ToUInt64((string)v0));
				case VariantType.DateTime:
					return new Variant(Convert.ToUInt64((DateTime)v0));
				case VariantType.Enum:
					return new Variant(Convert.ToUInt64(v0.ToObject()));
				}
				return new Variant(Convert.ToUInt64(v0.ToObject()));
			}
		}
	}
}
