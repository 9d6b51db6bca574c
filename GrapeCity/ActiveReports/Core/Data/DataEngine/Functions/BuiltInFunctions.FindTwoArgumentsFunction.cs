/*
 * Resolves a function name from an expression to a delegate that takes two Variant arguments and
 * returns a Variant. The name is upper-cased with the invariant culture and matched against a
 * fixed switch, so matching ignores letter case. Each function can be written bare or with a
 * qualifier, and Math and Convert functions also accept a System. prefix. Unknown names yield null
 * rather than an exception.
 */
using System;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal static partial class BuiltInFunctions
	{
		/// <summary>
		/// fn must not be null, because it is upper-cased before matching. For example, "math.Pow"
		/// becomes "MATH.POW" and returns MathFunctions.Pow.
		/// </summary>
		public static Func<Variant, Variant, Variant> FindTwoArgumentsFunction(string fn)
		{
			// Invariant upper-casing keeps matching independent of the current culture's casing
			// rules, so "toint16" finds the same case under any culture.
			switch (fn.ToUpperInvariant())
			{
				// Math functions accept three spellings: bare, Math. and System.Math. All three
				// map to the same MathFunctions member.
				case "BIGMUL":
				case "MATH.BIGMUL":
				case "SYSTEM.MATH.BIGMUL":
					return MathFunctions.BigMul;
				case "IEEEREMAINDER":
				case "MATH.IEEEREMAINDER":
				case "SYSTEM.MATH.IEEEREMAINDER":
					return MathFunctions.IEEERemainder;
				case "LOG":
				case "MATH.LOG":
				case "SYSTEM.MATH.LOG":
					return MathFunctions.Log;
				case "ATAN2":
				case "MATH.ATAN2":
				case "SYSTEM.MATH.ATAN2":
					return MathFunctions.Atan2;
				case "POW":
				case "MATH.POW":
				case "SYSTEM.MATH.POW":
					return MathFunctions.Pow;
				case "MIN":
				case "MATH.MIN":
				case "SYSTEM.MATH.MIN":
					return MathFunctions.Min;
				case "ROUND":
				case "MATH.ROUND":
				case "SYSTEM.MATH.ROUND":
					return MathFunctions.Round;
				case "MAX":
				case "MATH.MAX":
				case "SYSTEM.MATH.MAX":
					return MathFunctions.Max;
				// The Convert names take the same three spellings and map to ConversionFunctions2
				// members whose signatures fit the two-argument delegate.
				case "CHANGETYPE":
				case "CONVERT.CHANGETYPE":
				case "SYSTEM.CONVERT.CHANGETYPE":
					return ConversionFunctions2.ChangeType;
				case "TOSTRING":
				case "CONVERT.TOSTRING":
				case "SYSTEM.CONVERT.TOSTRING":
					return ConversionFunctions2.ToString;
				case "TOSBYTE":
				case "CONVERT.TOSBYTE":
				case "SYSTEM.CONVERT.TOSBYTE":
					return ConversionFunctions2.ToSByte;
				case "TOBYTE":
				case "CONVERT.TOBYTE":
				case "SYSTEM.CONVERT.TOBYTE":
					return ConversionFunctions2.ToByte;
				case "TOINT16":
				case "CONVERT.TOINT16":
				case "SYSTEM.CONVERT.TOINT16":
					return ConversionFunctions2.ToInt16;
				case "TOUINT16":
				case "CONVERT.TOUINT16":
				case "SYSTEM.CONVERT.TOUINT16":
					return ConversionFunctions2.ToUInt16;
				case "TOUINT32":
				case "CONVERT.TOUINT32":
				case "SYSTEM.CONVERT.TOUINT32":
					return ConversionFunctions2.ToUInt32;
				// From here on, only the bare name and one qualifier are matched. For example,
				// "SYSTEM.STRINGS.LEFT" reaches the default case.
				case "DATEPART":
				case "DATEANDTIME.DATEPART":
					return DateFunctions.DatePart;
				case "MONTHNAME":
				case "DATEANDTIME.MONTHNAME":
					return DateFunctions.MonthName;
				case "WEEKDAY":
				case "DATEANDTIME.WEEKDAY":
					return DateFunctions.Weekday;
				case "WEEKDAYNAME":
				case "DATEANDTIME.WEEKDAYNAME":
					return DateFunctions.WeekdayName;
				case "CHOOSE":
				case "INTERACTION.CHOOSE":
					return InteractionFunctions.Choose;
				case "FILTER":
				case "STRINGS.FILTER":
					return StringFunctions.Filter;
				case "FORMAT":
				case "STRINGS.FORMAT":
					return StringFunctions.Format;
				case "FORMATCURRENCY":
				case "STRINGS.FORMATCURRENCY":
					return StringFunctions.FormatCurrency;
				case "FORMATNUMBER":
				case "STRINGS.FORMATNUMBER":
					return StringFunctions.FormatNumber;
				case "FORMATPERCENT":
				case "STRINGS.FORMATPERCENT":
					return StringFunctions.FormatPercent;
				case "GETCHAR":
				case "STRINGS.GETCHAR":
					return StringFunctions.GetChar;
				case "INSTR":
				case "STRINGS.INSTR":
					return StringFunctions.InStr;
				case "INSTRREV":
				case "STRINGS.INSTRREV":
					return StringFunctions.InStrRev;
				case "LSET":
				case "STRINGS.LSET":
					return StringFunctions.LSet;
				case "LEFT":
				case "STRINGS.LEFT":
					return StringFunctions.Left;
				case "JOIN":
				case "STRINGS.JOIN":
					return StringFunctions.Join;
				case "MID":
				case "STRINGS.MID":
					return StringFunctions.Mid;
				case "RIGHT":
				case "STRINGS.RIGHT":
					return StringFunctions.Right;
				case "RSET":
				case "STRINGS.RSET":
					return StringFunctions.RSet;
				case "SPLIT":
				case "STRINGS.SPLIT":
					return StringFunctions.Split;
				case "STRCOMP":
				case "STRINGS.STRCOMP":
					return StringFunctions.StrComp;
				case "STRDUP":
				case "STRINGS.STRDUP":
					return StringFunctions.StrDup;
				case "STRLIKEBINARY":
				case "STRINGS.STRLIKEBINARY":
					return StringFunctions.StrLikeBinary;
				case "STRLIKETEXT":
				case "STRINGS.STRLIKETEXT":
					return StringFunctions.StrLikeText;
				case "FORMATDATETIME":
				case "STRINGS.FORMATDATETIME":
					return StringFunctions.FormatDateTime;
				case "STRCONV":
				case "STRINGS.STRCONV":
					return StringFunctions.StrConv;
				// A null result means the name is not a known two-argument function, so callers
				// must check for it before invoking.
				default:
					return null;
			}
		}
	}
}
