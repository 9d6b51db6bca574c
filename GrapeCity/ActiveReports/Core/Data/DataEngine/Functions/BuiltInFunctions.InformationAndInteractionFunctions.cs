/*
 * Evaluates report expression functions for dates, type tests, choices and simple math by
 * unpacking `Variant` arguments into plain values and wrapping the result back into a `Variant`.
 * Date, information and interaction functions do their work through the VisualBasicReplacement
 * library; `Abs` and `Floor` compute directly with `Math`. Many functions check for
 * `eVariantarray` before any conversion and return that argument unchanged instead of casting it.
 * Array-form overloads throw `ArgumentException` when too few arguments arrive, and they pick
 * optional trailing arguments by array length. The math functions return error Variants instead of
 * throwing for unusable input.
 */
using System;
using System.Globalization;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Evaluation.Unchecked;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;
using VisualBasicReplacement = GrapeCity.Enterprise.Data.VisualBasicReplacement;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static partial class BuiltInFunctions
    {
	    private static partial class DateFunctions
	    {
		    /// <summary>
		    /// Expects the weekday number, the abbreviation flag and the first day of the week in
		    /// that order; elements past index 2 are ignored. The unboxing cast on `v[2]` throws if
		    /// the boxed object is not of a type compatible with `FirstDayOfWeek`.
		    /// </summary>
		    public static Variant WeekdayName(Variant[] v)
		    {
			    if (v.Length < 3)
			    {
				    throw new ArgumentException("Wrong arguments count");
			    }
			    var Weekday = (int)v[0];
			    var bUseAbbreviation = (bool)v[1];
			    var firstDayOfWeek = (FirstDayOfWeek)v[2].ToObject();
			    return new Variant(VisualBasicReplacement.DateAndTime.WeekdayName(Weekday, bUseAbbreviation, firstDayOfWeek));
		    }

		    public static Variant Year(Variant v0)
		    {
			    // Passes the library's `Year` as a method group, so `ApplyDatePart` decides how
			    // `v0` is turned into the year.
			    return ApplyDatePart(v0, VisualBasicReplacement.DateAndTime.Year);
		    }

		    /// <summary>
		    /// The type of the interval argument picks the overload. An `eDateInterval` needs
		    /// `v[2]` convertible to `DateTime`. Any other interval is converted to a string, and
		    /// the date is passed as a raw object for the library to interpret.
		    /// </summary>
		    public static Variant DateAdd(Variant[] v)
		    {
			    if (v.Length < 3)
			    {
				    throw new ArgumentException("Wrong arguments count");
			    }
			    if (v[0].Type == VariantType.eDateInterval)
			    {
				    var Interval = (DateInterval)v[0].ToObject();
				    var Number = (double)(double)v[1];
				    var DateValue = (DateTime)v[2];
				    return new Variant(VisualBasicReplacement.DateAndTime.DateAdd(Interval, Number, DateValue));
			    }

				{
					var Interval = (string)v[0];
					var Number = (double)(double)v[1];
					var DateValue = v[2].ToObject();
					return new Variant(VisualBasicReplacement.DateAndTime.DateAdd(Interval, Number, DateValue));
				}

		    }

		    /// <summary>
		    /// Optional arguments are picked by length. Three elements default to Sunday and Jan1,
		    /// four take the day from `v[3]` with Jan1, and five or more also take the week rule
		    /// from `v[4]`, ignoring the rest. For example, [Day, d1, d2, Monday] counts with
		    /// Monday and Jan1.
		    /// </summary>
		    public static Variant DateDiff(Variant[] v)
		    {
			    if (v.Length < 3)
			    {
				    throw new ArgumentException("Wrong arguments count");
			    }
			    if (v[0].Type == VariantType.eDateInterval)
			    {
				    var Interval = (DateInterval)v[0].ToObject();
				    var Date1 = (DateTime)v[1];
				    var DateValue = (DateTime)v[2];
				    if (v.Length == 3)
				    {
					    return new Variant(VisualBasicReplacement.DateAndTime.DateDiff(Interval, Date1, DateValue, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1));
				    }
				    var DayOfWeek = (FirstDayOfWeek)v[3].ToObject();
				    if (v.Length == 4)
				    {
					    return new Variant(VisualBasicReplacement.DateAndTime.DateDiff(Interval, Date1, DateValue, DayOfWeek, FirstWeekOfYear.Jan1));
				    }
				    var WeekOfYear = (FirstWeekOfYear)v[4].ToObject();
				    return new Variant(VisualBasicReplacement.DateAndTime.DateDiff(Interval, Date1, DateValue, DayOfWeek, WeekOfYear));
			    }
			    {
					// Same length-based defaults as the typed branch, but both dates stay as
					// objects so the string-interval overload can convert them itself.
					var Interval = (string)v[0];
				    var Date1 = v[1].ToObject();
				    var DateValue = v[2].ToObject();
				    if (v.Length == 3)
				    {
					    return new Variant(VisualBasicReplacement.DateAndTime.DateDiff(Interval, Date1, DateValue, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1));
				    }
				    var DayOfWeek = (FirstDayOfWeek)v[3].ToObject();
				    if (v.Length == 4)
				    {
					    return new Variant(VisualBasicReplacement.DateAndTime.DateDiff(Interval, Date1, DateValue, DayOfWeek, FirstWeekOfYear.Jan1));
				    }
				    var WeekOfYear = (FirstWeekOfYear)v[4].ToObject();
				    return new Variant(VisualBasicReplacement.DateAndTime.DateDiff(Interval, Date1, DateValue, DayOfWeek, WeekOfYear));
			    }
		    }

		    /// <summary>
		    /// Only an `eStr` interval takes the string path; any other type is unboxed to
		    /// `DateInterval`, and that cast throws for values of other types. Both paths fix the
		    /// week rules at Sunday and Jan1.
		    /// </summary>
		    public static Variant DatePart(Variant v0, Variant v1)
		    {
			    if (v0.Type == VariantType.eStr)
			    {
				    return new Variant(VisualBasicReplacement.DateAndTime.DatePart((string)v0, v1.ToObject(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1));
			    }

				{
					var Interval = (DateInterval)v0.ToObject();
					var DateValue = (DateTime)v1;
					return new Variant(VisualBasicReplacement.DateAndTime.DatePart(Interval, DateValue, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1));
				}
		    }

		    /// <summary>
		    /// Unlike the two-argument form, the first day of the week is required here. A fourth
		    /// element, when present, supplies the first-week rule; otherwise Jan1 is used.
		    /// </summary>
		    public static Variant DatePart(Variant[] v)
		    {
			    if (v.Length < 3)
			    {
				    throw new ArgumentException("Wrong arguments count");
			    }
			    // Tests for a string first, so every non-string interval falls to the enum branch,
			    // the reverse of the test order in `DateAdd` and `DateDiff`.
			    if (v[0].Type == VariantType.eStr)
			    {
					var Interval = (string)v[0];
				    var DateValue = v[1].ToObject();
				    var FirstDayOfWeekValue = (FirstDayOfWeek)v[2].ToObject();
				    if (v.Length == 3)
				    {
					    return new Variant(VisualBasicReplacement.DateAndTime.DatePart(Interval, DateValue, FirstDayOfWeekValue, FirstWeekOfYear.Jan1));
				    }
				    var FirstWeekOfYearValue = (FirstWeekOfYear)v[3].ToObject();
				    return new Variant(VisualBasicReplacement.DateAndTime.DatePart(Interval, DateValue, FirstDayOfWeekValue, FirstWeekOfYearValue));
			    }

			    	{
				    var Interval = (DateInterval)v[0].ToObject();
				    var DateValue = (DateTime)v[1];
				    var FirstDayOfWeekValue = (FirstDayOfWeek)v[2].ToObject();
				    if (v.Length == 3)
				    {
					    return new Variant(VisualBasicReplacement.DateAndTime.DatePart(Interval, DateValue, FirstDayOfWeekValue, FirstWeekOfYear.Jan1));
				    }
				    var FirstWeekOfYearValue = (FirstWeekOfYear)v[3].ToObject();
				    return new Variant(VisualBasicReplacement.DateAndTime.DatePart(Interval, DateValue, FirstDayOfWeekValue, FirstWeekOfYearValue));
			    }
		    }
	    }

	    private static class InformationFunctions
	    {
		    /// <summary>
		    /// For an `eVariantarray` input, each function in this class returns the input itself,
		    /// not a Boolean. Any other input is converted to an object and the library's test
		    /// result is wrapped.
		    /// </summary>
		    public static Variant IsArray(Variant v0)
		    {
			    if (v0.Type == VariantType.eVariantarray)
			    {
				    return v0;
			    }
			    {
				    return new Variant(VisualBasicReplacement.Information.IsArray(v0.ToObject()));
			    }
		    }
		    public static Variant IsDate(Variant v0)
		    {
			    if (v0.Type == VariantType.eVariantarray)
			    {
				    return v0;
			    }
			    {
				    return new Variant(VisualBasicReplacement.Information.IsDate(v0.ToObject()));
			    }
		    }

		    public static Variant IsNothing(Variant v0)
		    {
			    if (v0.Type == VariantType.eVariantarray)
			    {
				    return v0;
			    }
			    {
				    return new Variant(VisualBasicReplacement.Information.IsNothing(v0.ToObject()));
			    }
		    }

		    public static Variant IsNumeric(Variant v0)
		    {
			    if (v0.Type == VariantType.eVariantarray)
			    {
				    return v0;
			    }
			    {
				    return new Variant(VisualBasicReplacement.Information.IsNumeric(v0.ToObject()));
			    }
		    }

		    public static Variant IsError(Variant v0)
		    {
			    if (v0.Type == VariantType.eVariantarray)
			    {
				    return v0;
			    }
			    {
				    return new Variant(VisualBasicReplacement.Information.IsError(v0.ToObject()));
			    }
		    }

		    public static Variant IsDBNull(Variant v0)
		    {
			    if (v0.Type == VariantType.eVariantarray)
			    {
				    return v0;
			    }
			    {
				    return new Variant(VisualBasicReplacement.Information.IsDBNull(v0.ToObject()));
			    }
		    }
	    }

	    private static class InteractionFunctions
	    {
		    /// <summary>
		    /// `v0` is the index and `v1` the single choice. An `eVariantarray` in either position
		    /// is returned as is. The `eDouble` and default branches make the same call, so every
		    /// other choice type behaves identically.
		    /// </summary>
		    public static Variant Choose(Variant v0, Variant v1)
		    {
			    if (v0.Type == VariantType.eVariantarray)
			    {
				    return v0;
			    }
			    {
				    Variant x;
				    switch (v1.Type)
				    {
					    case VariantType.eDouble:
						    {
							    // The index is converted to a double whatever its type. With a
							    // single choice, only index 1 selects it.
							    x = Variant.FromObject(VisualBasicReplacement.Interaction.Choose((double)v0, new object[] { v1.ToObject() }));
							    break;
						    }

					    case VariantType.eVariantarray:
						    {
							    x = v1;
							    break;
						    }

					    default:
						    {
							    x = Variant.FromObject(VisualBasicReplacement.Interaction.Choose((double)v0, new object[] { v1.ToObject() }));
							    break;
						    }
				    }
				    return x;
			    }
		    }

		    /// <summary>
		    /// The index is in `v[0]` and the choices are in `v[1]` onward, so `Arr` has `v.Length
		    /// - 1` slots. For example, [2, "a", "b"] builds `Arr` = ["a", "b"], and index 2 picks
		    /// "b". The count check means at least two choices arrive.
		    /// </summary>
		    public static Variant Choose(Variant[] v)
		    {
			    if (v.Length < 3)
			    {
				    throw new ArgumentException("Wrong arguments count");
			    }
			    if (v[0].Type == VariantType.eVariantarray)
			    {
				    return v[0];
			    }
			    {
				    double Index = (double)v[0];
				    int Arg0 = 1;
				    var Arr = new object[v.Length - Arg0];
				    for (int Arg = 0; Arg < Arr.Length; Arg++)
				    {
					    Variant a = v[Arg + Arg0];
					    // Returns the first array-typed choice met while copying, even when the
					    // index would select a different choice.
					    if (a.Type == VariantType.eVariantarray)
					    {
						    return a;
					    }

					    Arr[Arg] = a.ToObject();
				    }
				    return Variant.FromObject(VisualBasicReplacement.Interaction.Choose(Index, Arr));
			    }
		    }

		    /// <summary>
		    /// The condition and both results are checked in order, and the first `eVariantarray`
		    /// among them is returned. Both parts are converted before the call, so choosing one
		    /// does not skip work on the other.
		    /// </summary>
		    public static Variant IIf(Variant[] v)
		    {
			    if (v.Length < 3)
			    {
				    throw new ArgumentException("Wrong arguments count");
			    }
			    if (v[0].Type == VariantType.eVariantarray)
			    {
				    return v[0];
			    }
			    bool Expression = (bool)v[0];

			    if (v[1].Type == VariantType.eVariantarray)
			    {
				    return v[1];
			    }
			    object TruePart = v[1].ToObject();

			    if (v[2].Type == VariantType.eVariantarray)
			    {
				    return v[2];
			    }
			    object FalsePart = v[2].ToObject();
			    return Variant.FromObject(VisualBasicReplacement.Interaction.IIf(Expression, TruePart, FalsePart));
		    }

		    /// <summary>
		    /// Has no count check; the library receives every argument in order as a flat object
		    /// array.
		    /// </summary>
		    public static Variant Switch(Variant[] v)
		    {
			    // Scans all arguments before converting any, so an array-typed value anywhere in
			    // the list is returned, even one after a condition that would already match.
			    for (int i = 0; i < v.Length; i++)
			    {
				    if (v[i].Type == VariantType.eVariantarray)
				    {
					    return v[i];
				    }
			    }

			    return Variant.FromObject(VisualBasicReplacement.Interaction.Switch(Array.ConvertAll(v, (a) => a.ToObject())));
		    }

		    /// <summary>
		    /// All four values are cast to `int` in order, and the first array-typed argument is
		    /// returned before its cast. Arguments past the fourth are ignored.
		    /// </summary>
		    public static Variant Partition(Variant[] v)
		    {
			    if (v.Length < 4)
			    {
				    throw new ArgumentException("Wrong arguments count");
			    }
			    if (v[0].Type == VariantType.eVariantarray)
			    {
				    return v[0];
			    }
			    int Number = (int)v[0];

			    if (v[1].Type == VariantType.eVariantarray)
			    {
				    return v[1];
			    }
			    int Start = (int)v[1];

			    if (v[2].Type == VariantType.eVariantarray)
			    {
				    return v[2];
			    }
			    int Stop = (int)v[2];

			    if (v[3].Type == VariantType.eVariantarray)
			    {
				    return v[3];
			    }
			    int Interval = (int)v[3];
			    return new Variant(VisualBasicReplacement.Interaction.Partition(Number, Start, Stop, Interval));
		    }
	    }

	    private static partial class MathFunctions
	    {
		    private const string CannotConvertMessage = "Cannot convert argument to a number.";
		    private const string InvalidFormatMessage = "Invalid format.";

		    /// <summary>
		    /// These two helpers keep `Abs` and `Floor` reporting the same message and error code,
		    /// tagged with the calling function's name.
		    /// </summary>
		    private static Variant CreateConversionError(string functionName)
		    {
			    return Variant.CreateError(CannotConvertMessage, ErrorCode.Conversion, functionName);
		    }

		    private static Variant CreateFormatError(string functionName)
		    {
			    return Variant.CreateError(InvalidFormatMessage, ErrorCode.InvalidFormat, functionName);
		    }

		    /// <summary>
		    /// Each numeric type is read through its typed getter and keeps its own type where
		    /// possible. `Math.Abs` throws `OverflowException` for `int.MinValue` and
		    /// `long.MinValue`.
		    /// </summary>
		    public static Variant Abs(Variant v0)
		    {
			    switch (v0.Type)
			    {
				    case VariantType.eVariantarray:
					    {
						    return v0;
					    }

				    case VariantType.eInt32:
					    {
						    return new Variant(Math.Abs(v0.GetInt32Unchecked()));
					    }

				    case VariantType.eInt64:
					    {
						    return new Variant(Math.Abs(v0.GetInt64Unchecked()));
					    }

				    case VariantType.eSingle:
					    {
						    // `eSingle` goes through a boxed object and `Convert.ToSingle` instead
						    // of a typed getter.
						    return Variant.FromObject(Math.Abs(Convert.ToSingle(v0.ToObject())));
					    }

				    case VariantType.eFloat:
					    {
						    return new Variant(Math.Abs(v0.GetFloatUnchecked()));
					    }

				    case VariantType.eDouble:
					    {
						    return new Variant(Math.Abs(v0.GetDoubleUnchecked()));
					    }

				    case VariantType.eDecimal:
					    {
						    return new Variant(Math.Abs(v0.GetDecimalUnchecked()));
					    }

				    // A date interval yields the absolute numeric value of its enum, not an
				    // interval.
				    case VariantType.eDateInterval:
					    {
						    return new Variant(Math.Abs(v0.GetEnumValueUnchecked()));
					    }

				    case VariantType.eStr:
					    {
						    // Parses with the invariant culture and allows thousands separators.
						    // For example, "-1,234.5" gives 1234.5 as a double, while "abc" gives
						    // the format error instead of an exception.
						    if (double.TryParse(v0.GetStringUnchecked(), NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.InvariantCulture,
							    out var result))
						    {
							    return new Variant(Math.Abs(result));
						    }
						    else
						    {
							    return CreateFormatError("Math.Abs");
						    }
					    }

				    // Any type not listed, such as a date or a Boolean, becomes a conversion
				    // error.
				    default:
					    {
						    return CreateConversionError("Math.Abs");
					    }
			    }
		    }

		    /// <summary>
		    /// Follows the same type dispatch as `Abs`. String input is parsed the same way, so
		    /// "-2.5" floors to -3.
		    /// </summary>
		    public static Variant Floor(Variant v)
		    {
			    switch (v.Type)
			    {
				    case VariantType.eVariantarray:
					    {
						    return v;
					    }

				    // Integer values are already whole, so they are returned unchanged.
				    case VariantType.eInt32:
				    case VariantType.eInt64:
					    {
						    return v;
					    }

				    case VariantType.eSingle:
					    {
						    // `Math.Floor` on a float works in double, so the cast restores a
						    // single-precision result before it is boxed.
						    return Variant.FromObject((float)Math.Floor(Convert.ToSingle(v.ToObject())));
					    }

				    case VariantType.eDouble:
					    {
						    return new Variant(Math.Floor(v.GetDoubleUnchecked()));
					    }

				    case VariantType.eFloat:
					    {
						    return new Variant(Math.Floor(v.GetFloatUnchecked()));
					    }

				    case VariantType.eDecimal:
					    {
						    return new Variant(Math.Floor(v.GetDecimalUnchecked()));
					    }

				    // Returns the enum's numeric value, which is already whole, so no flooring is
				    // needed.
				    case VariantType.eDateInterval:
					    {
						    return new Variant(v.GetEnumValueUnchecked());
					    }

				    case VariantType.eStr:
					    {
						    if (double.TryParse(v.GetStringUnchecked(), NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.InvariantCulture,
							    out var result))
						    {
							    return new Variant(Math.Floor(result));
						    }
						    else
						    {
							    return CreateFormatError("Math.Floor");
						    }
					    }

				    default:
					    {
						    return CreateConversionError("Math.Floor");
					    }
			    }
		    }
	    }
    }
}
