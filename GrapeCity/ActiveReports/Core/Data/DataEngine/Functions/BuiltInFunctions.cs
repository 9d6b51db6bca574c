/*
 * Resolves a function name written in a report expression to a delegate that takes one Variant and
 * returns one Variant, or to null when the name is not known here. The name is upper-cased with
 * the invariant culture and matched in a single switch, so lookup ignores letter case and accepts
 * several spellings of the same function. Each match builds a lambda that forwards its argument to
 * a static helper in the math, conversion, date, information, string or random groups. No state is
 * shared between calls. The switch runs once per lookup, and the returned delegate can then be
 * invoked for any number of values without matching text again.
 */
namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    using System;
    using GrapeCity.Enterprise.Data.Expressions.Evaluation;
    using System.Data;

    internal static partial class BuiltInFunctions
    {
        /// <summary>
        /// Returns the delegate for the name in fn, or null for an unknown name, so callers must
        /// test the result before invoking it. Only the one-argument shape is resolved, because the
        /// result type is Func&lt;Variant, Variant&gt;. An entry such as ROUND or FORMATNUMBER here
        /// therefore covers just the call with a single argument. For example, "Math.Sqrt" yields a
        /// delegate that passes its argument to MathFunctions.SquareRoot, while "Sqr" matches no
        /// label and yields null.
        /// </summary>
        static public Func<GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant, GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant> FindSingleArgumentFunction(string fn)
        {
            // Assigned on exactly one path of the switch below. The default branch assigns null,
            // so the variable is definitely assigned before the return.
            Func<GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant, GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant> func;
            // Upper-casing with the invariant culture makes "acos", "Acos" and "ACOS" hit the same
            // label, and the result does not depend on the thread's culture. Under a Turkish
            // culture, ToUpper would turn the i in "isdate" into a dotted capital that no label
            // matches. A null fn throws NullReferenceException here. Surrounding spaces are not
            // trimmed, so " ABS" falls to the default branch.
            switch (fn.ToUpperInvariant())
            {
                // Math functions accept three spellings: the full path with SYSTEM., the
                // class-qualified MATH. form and the bare name. For example "System.Math.Acos",
                // "math.acos" and "ACOS" all reach this label after upper-casing.
                case "SYSTEM.MATH.ACOS":
                case "MATH.ACOS":
                case "ACOS":
                    // The lambda captures nothing from the method, so the delegate depends only on
                    // the Variant it is given. Its result is whatever MathFunctions.Acos returns
                    // for that Variant, with no further conversion in this method.
                    func = (x) =>
                    {
                        return MathFunctions.Acos(x);
                    };
                    break;
                case "SYSTEM.MATH.ASIN":
                case "MATH.ASIN":
                case "ASIN":
                    // Same pattern as ACOS: all three spellings of ASIN give a delegate that hands
                    // its single argument straight to MathFunctions.Asin.
                    func = (x) =>
                    {
                        return MathFunctions.Asin(x);
                    };
                    break;
                case "SYSTEM.MATH.ATAN":
                case "MATH.ATAN":
                case "ATAN":
                    func = (x) =>
                    {
                        return MathFunctions.Atan(x);
                    };
                    break;
                case "SYSTEM.MATH.COS":
                case "MATH.COS":
                case "COS":
                    func = (x) =>
                    {
                        return MathFunctions.Cos(x);
                    };
                    break;
                case "SYSTEM.MATH.COSH":
                case "MATH.COSH":
                case "COSH":
                    func = (x) =>
                    {
                        return MathFunctions.Cosh(x);
                    };
                    break;
                // EXP follows the three-spelling Math scheme. Any handling of non-numeric or null
                // Variants happens inside MathFunctions.Exp, since nothing is checked before the
                // call.
                case "SYSTEM.MATH.EXP":
                case "MATH.EXP":
                case "EXP":
                    func = (x) =>
                    {
                        return MathFunctions.Exp(x);
                    };
                    break;
                // LOG is resolved only in its one-argument form. A call that also passes a base is
                // not matched by this method, which returns only single-argument delegates.
                case "SYSTEM.MATH.LOG":
                case "MATH.LOG":
                case "LOG":
                    func = (x) =>
                    {
                        return MathFunctions.Log(x);
                    };
                    break;
                case "SYSTEM.MATH.LOG10":
                case "MATH.LOG10":
                case "LOG10":
                    func = (x) =>
                    {
                        return MathFunctions.Log10(x);
                    };
                    break;
                case "SYSTEM.MATH.SIN":
                case "MATH.SIN":
                case "SIN":
                    func = (x) =>
                    {
                        return MathFunctions.Sin(x);
                    };
                    break;
                case "SYSTEM.MATH.SINH":
                case "MATH.SINH":
                case "SINH":
                    func = (x) =>
                    {
                        return MathFunctions.Sinh(x);
                    };
                    break;
                // The expression name and the helper name differ here: every spelling of SQRT ends
                // in MathFunctions.SquareRoot. Renaming the helper therefore changes only this
                // lambda, not the name typed in expressions.
                case "SYSTEM.MATH.SQRT":
                case "MATH.SQRT":
                case "SQRT":
                    func = (x) =>
                    {
                        return MathFunctions.SquareRoot(x);
                    };
                    break;
                case "SYSTEM.MATH.TAN":
                case "MATH.TAN":
                case "TAN":
                    func = (x) =>
                    {
                        return MathFunctions.Tan(x);
                    };
                    break;
                case "SYSTEM.MATH.TANH":
                case "MATH.TANH":
                case "TANH":
                    func = (x) =>
                    {
                        return MathFunctions.Tanh(x);
                    };
                    break;
                // ROUND here carries no digits or rounding-mode argument. Whatever rounding rule
                // applies is decided entirely inside MathFunctions.Round for the single value
                // passed.
                case "SYSTEM.MATH.ROUND":
                case "MATH.ROUND":
                case "ROUND":
                    func = (x) =>
                    {
                        return MathFunctions.Round(x);
                    };
                    break;
                case "SYSTEM.MATH.SIGN":
                case "MATH.SIGN":
                case "SIGN":
                    func = (x) =>
                    {
                        return MathFunctions.Sign(x);
                    };
                    break;
                // TRUNCATE is a Math entry separate from the FIX and INT labels further down,
                // which go to ConversionFunctions. Which helper an expression reaches depends only
                // on the name written.
                case "SYSTEM.MATH.TRUNCATE":
                case "MATH.TRUNCATE":
                case "TRUNCATE":
                    func = (x) =>
                    {
                        return MathFunctions.Truncate(x);
                    };
                    break;
                case "SYSTEM.MATH.CEILING":
                case "MATH.CEILING":
                case "CEILING":
                    func = (x) =>
                    {
                        return MathFunctions.Ceiling(x);
                    };
                    break;
                case "SYSTEM.MATH.ABS":
                case "MATH.ABS":
                case "ABS":
                    func = (x) =>
                    {
                        return MathFunctions.Abs(x);
                    };
                    break;
                case "SYSTEM.MATH.FLOOR":
                case "MATH.FLOOR":
                case "FLOOR":
                    func = (x) =>
                    {
                        return MathFunctions.Floor(x);
                    };
                    break;
                // Convert functions use the same three-spelling scheme as the Math ones
                // (SYSTEM.CONVERT., CONVERT. and bare) and forward to ConversionFunctions2. For
                // example, "Convert.ToBoolean" and "toboolean" both land here.
                case "SYSTEM.CONVERT.TOBOOLEAN":
                case "CONVERT.TOBOOLEAN":
                case "TOBOOLEAN":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToBoolean(x);
                    };
                    break;
                // TOINT32, TOINT64 and TOUINT64 each reach their own helper, and the other integer
                // widths appear further down after the Base64 entries. The order of labels has no
                // effect, because a switch on a string matches by value, not by position.
                case "SYSTEM.CONVERT.TOINT32":
                case "CONVERT.TOINT32":
                case "TOINT32":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToInt32(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TOINT64":
                case "CONVERT.TOINT64":
                case "TOINT64":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToInt64(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TOUINT64":
                case "CONVERT.TOUINT64":
                case "TOUINT64":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToUInt64(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TOSINGLE":
                case "CONVERT.TOSINGLE":
                case "TOSINGLE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToSingle(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TODOUBLE":
                case "CONVERT.TODOUBLE":
                case "TODOUBLE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToDouble(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TODECIMAL":
                case "CONVERT.TODECIMAL":
                case "TODECIMAL":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToDecimal(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TODATETIME":
                case "CONVERT.TODATETIME":
                case "TODATETIME":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToDateTime(x);
                    };
                    break;
                // TOSTRING in this table is the one-argument form. A format or provider argument
                // cannot be passed through a Func<Variant, Variant>, so the helper receives only
                // the value.
                case "SYSTEM.CONVERT.TOSTRING":
                case "CONVERT.TOSTRING":
                case "TOSTRING":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToString(x);
                    };
                    break;
                case "SYSTEM.CONVERT.GETTYPECODE":
                case "CONVERT.GETTYPECODE":
                case "GETTYPECODE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.GetTypeCode(x);
                    };
                    break;
                // The bare name ISDBNULL resolves to ConversionFunctions2.IsDBNull, not to
                // InformationFunctions. Only the qualified INFORMATION.ISDBNULL label further down
                // reaches the other helper. A case label can appear only once in a switch, so the
                // bare spelling can belong to just one group.
                case "SYSTEM.CONVERT.ISDBNULL":
                case "CONVERT.ISDBNULL":
                case "ISDBNULL":
                    func = (x) =>
                    {
                        return ConversionFunctions2.IsDBNull(x);
                    };
                    break;
                // TOBASE64STRING and FROMBASE64STRING are separate entries. What input they accept
                // and what they return for text that is not valid Base64 is decided by
                // ConversionFunctions2, since the lambda forwards the Variant unchanged.
                case "SYSTEM.CONVERT.TOBASE64STRING":
                case "CONVERT.TOBASE64STRING":
                case "TOBASE64STRING":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToBase64String(x);
                    };
                    break;
                case "SYSTEM.CONVERT.FROMBASE64STRING":
                case "CONVERT.FROMBASE64STRING":
                case "FROMBASE64STRING":
                    func = (x) =>
                    {
                        return ConversionFunctions2.FromBase64String(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TOCHAR":
                case "CONVERT.TOCHAR":
                case "TOCHAR":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToChar(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TOSBYTE":
                case "CONVERT.TOSBYTE":
                case "TOSBYTE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToSByte(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TOBYTE":
                case "CONVERT.TOBYTE":
                case "TOBYTE":
                    // TOSBYTE and TOBYTE are distinct labels, and the signed and unsigned variants
                    // never share a helper. The same holds for the 16-, 32- and 64-bit pairs.
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToByte(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TOINT16":
                case "CONVERT.TOINT16":
                case "TOINT16":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToInt16(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TOUINT16":
                case "CONVERT.TOUINT16":
                case "TOUINT16":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToUInt16(x);
                    };
                    break;
                case "SYSTEM.CONVERT.TOUINT32":
                case "CONVERT.TOUINT32":
                case "TOUINT32":
                    func = (x) =>
                    {
                        return ConversionFunctions2.ToUInt32(x);
                    };
                    break;
                // Parse entries need the type name in front, and there is no bare PARSE label.
                // That text alone would not say which type to parse, so "Parse" falls to the
                // default branch and returns null.
                case "SYSTEM.BOOLEAN.PARSE":
                case "BOOLEAN.PARSE":
                    func = (x) =>
                    {
                        // Parse helpers live under ConversionFunctions2.StaticMethods rather than
                        // directly on ConversionFunctions2. The argument is passed as a Variant,
                        // and extracting the text from it is left to BooleanParse.
                        return ConversionFunctions2.StaticMethods.BooleanParse(x);
                    };
                    break;
                case "SYSTEM.CHAR.PARSE":
                case "CHAR.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharParse(x);
                    };
                    break;
                case "SYSTEM.DATETIME.PARSE":
                case "DATETIME.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.DateTimeParse(x);
                    };
                    break;
                case "SYSTEM.DECIMAL.PARSE":
                case "DECIMAL.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.DecimalParse(x);
                    };
                    break;
                case "SYSTEM.SINGLE.PARSE":
                case "SINGLE.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.SingleParse(x);
                    };
                    break;
                case "SYSTEM.DOUBLE.PARSE":
                case "DOUBLE.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.DoubleParse(x);
                    };
                    break;
                // The INT16 and SHORT spellings share one lambda. "Short.Parse" and
                // "System.Int16.Parse" therefore give the same behaviour through Int16Parse.
                case "SYSTEM.INT16.PARSE":
                case "INT16.PARSE":
                case "SYSTEM.SHORT.PARSE":
                case "SHORT.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.Int16Parse(x);
                    };
                    break;
                // INTEGER is accepted as an alias of INT32. Both its qualified and unqualified
                // forms route to Int32Parse.
                case "SYSTEM.INT32.PARSE":
                case "INT32.PARSE":
                case "SYSTEM.INTEGER.PARSE":
                case "INTEGER.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.Int32Parse(x);
                    };
                    break;
                // LONG is accepted as an alias of INT64. The unsigned parse entries below have no
                // such alias and need the UINT spelling.
                case "SYSTEM.INT64.PARSE":
                case "INT64.PARSE":
                case "SYSTEM.LONG.PARSE":
                case "LONG.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.Int64Parse(x);
                    };
                    break;
                case "SYSTEM.UINT16.PARSE":
                case "UINT16.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.UInt16Parse(x);
                    };
                    break;
                case "SYSTEM.UINT32.PARSE":
                case "UINT32.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.UInt32Parse(x);
                    };
                    break;
                case "SYSTEM.UINT64.PARSE":
                case "UINT64.PARSE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.UInt64Parse(x);
                    };
                    break;
                // Char helpers likewise require the CHAR. or SYSTEM.CHAR. prefix. A bare TOUPPER
                // or ISDIGIT matches no label, and the lookup returns null.
                case "SYSTEM.CHAR.TOUPPER":
                case "CHAR.TOUPPER":
                    func = (x) =>
                    {
                        // The lambda forwards the whole Variant to CharToUpper. How a string
                        // longer than one character or a non-character value is treated is decided
                        // there.
                        return ConversionFunctions2.StaticMethods.CharToUpper(x);
                    };
                    break;
                case "SYSTEM.CHAR.TOLOWER":
                case "CHAR.TOLOWER":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharToLower(x);
                    };
                    break;
                case "SYSTEM.CHAR.ISWHITESPACE":
                case "CHAR.ISWHITESPACE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharIsWhiteSpace(x);
                    };
                    break;
                case "SYSTEM.CHAR.ISUPPER":
                case "CHAR.ISUPPER":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharIsUpper(x);
                    };
                    break;
                case "SYSTEM.CHAR.ISLOWER":
                case "CHAR.ISLOWER":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharIsLower(x);
                    };
                    break;
                case "SYSTEM.CHAR.ISLETTER":
                case "CHAR.ISLETTER":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharIsLetter(x);
                    };
                    break;
                case "SYSTEM.CHAR.ISPUNCTUATION":
                case "CHAR.ISPUNCTUATION":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharIsPunctuation(x);
                    };
                    break;
                // Each Char test below is a one-argument predicate. Its result comes back as a
                // Variant from the helper, not as a bool produced here.
                case "SYSTEM.CHAR.ISDIGIT":
                case "CHAR.ISDIGIT":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharIsDigit(x);
                    };
                    break;
                case "SYSTEM.CHAR.ISSEPARATOR":
                case "CHAR.ISSEPARATOR":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharIsSeparator(x);
                    };
                    break;
                case "SYSTEM.CHAR.ISSURROGATE":
                case "CHAR.ISSURROGATE":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharIsSurrogate(x);
                    };
                    break;
                case "SYSTEM.CHAR.ISSYMBOL":
                case "CHAR.ISSYMBOL":
                    func = (x) =>
                    {
                        return ConversionFunctions2.StaticMethods.CharIsSymbol(x);
                    };
                    break;
                // Conversion functions have no SYSTEM. form: only CONVERSION.-qualified and bare
                // names match. They forward to ConversionFunctions rather than
                // ConversionFunctions2, so CINT and TOINT32 are separate entries reaching separate
                // helpers.
                case "CONVERSION.CBOOL":
                case "CBOOL":
                    func = (x) =>
                    {
                        return ConversionFunctions.CBool(x);
                    };
                    break;
                case "CONVERSION.CDATE":
                case "CDATE":
                    func = (x) =>
                    {
                        return ConversionFunctions.CDate(x);
                    };
                    break;
                case "CONVERSION.CDBL":
                case "CDBL":
                    func = (x) =>
                    {
                        return ConversionFunctions.CDbl(x);
                    };
                    break;
                case "CONVERSION.CDEC":
                case "CDEC":
                    func = (x) =>
                    {
                        return ConversionFunctions.CDec(x);
                    };
                    break;
                case "CONVERSION.CINT":
                case "CINT":
                    func = (x) =>
                    {
                        return ConversionFunctions.CInt(x);
                    };
                    break;
                case "CONVERSION.CLNG":
                case "CLNG":
                    func = (x) =>
                    {
                        return ConversionFunctions.CLng(x);
                    };
                    break;
                case "CONVERSION.COBJ":
                case "COBJ":
                    func = (x) =>
                    {
                        return ConversionFunctions.CObj(x);
                    };
                    break;
                case "CONVERSION.CSTR":
                case "CSTR":
                    func = (x) =>
                    {
                        return ConversionFunctions.CStr(x);
                    };
                    break;
                // FIX and INT each have their own helper. Nothing in this method relates them to
                // MathFunctions.Truncate or MathFunctions.Floor.
                case "CONVERSION.FIX":
                case "FIX":
                    func = (x) =>
                    {
                        return ConversionFunctions.Fix(x);
                    };
                    break;
                case "CONVERSION.HEX":
                case "HEX":
                    func = (x) =>
                    {
                        return ConversionFunctions.Hex(x);
                    };
                    break;
                // The bare label INT is this conversion function, so an expression name "Int"
                // never reaches a Math entry. The INT16, INT32 and INT64 names appear only in the
                // TOINT and PARSE labels.
                case "CONVERSION.INT":
                case "INT":
                    func = (x) =>
                    {
                        return ConversionFunctions.Int(x);
                    };
                    break;
                case "CONVERSION.OCT":
                case "OCT":
                    func = (x) =>
                    {
                        return ConversionFunctions.Oct(x);
                    };
                    break;
                case "CONVERSION.STR":
                case "STR":
                    func = (x) =>
                    {
                        return ConversionFunctions.Str(x);
                    };
                    break;
                case "CONVERSION.CSHORT":
                case "CSHORT":
                    func = (x) =>
                    {
                        return ConversionFunctions.CShort(x);
                    };
                    break;
                case "CONVERSION.CCHAR":
                case "CCHAR":
                    func = (x) =>
                    {
                        return ConversionFunctions.CChar(x);
                    };
                    break;
                case "CONVERSION.CBYTE":
                case "CBYTE":
                    func = (x) =>
                    {
                        return ConversionFunctions.CByte(x);
                    };
                    break;
                case "CONVERSION.CSNG":
                case "CSNG":
                    func = (x) =>
                    {
                        return ConversionFunctions.CSng(x);
                    };
                    break;
                // VAL is matched only as CONVERSION.VAL or VAL. The value goes to
                // ConversionFunctions.Val exactly as received.
                case "CONVERSION.VAL":
                case "VAL":
                    func = (x) =>
                    {
                        return ConversionFunctions.Val(x);
                    };
                    break;
                // Date functions accept DATEANDTIME. or the bare name. For example,
                // "DateAndTime.Year" and "year" both reach DateFunctions.Year.
                case "DATEANDTIME.DATEVALUE":
                case "DATEVALUE":
                    func = (x) =>
                    {
                        return DateFunctions.DateValue(x);
                    };
                    break;
                case "DATEANDTIME.DAY":
                case "DAY":
                    func = (x) =>
                    {
                        return DateFunctions.Day(x);
                    };
                    break;
                case "DATEANDTIME.HOUR":
                case "HOUR":
                    func = (x) =>
                    {
                        return DateFunctions.Hour(x);
                    };
                    break;
                case "DATEANDTIME.MINUTE":
                case "MINUTE":
                    func = (x) =>
                    {
                        return DateFunctions.Minute(x);
                    };
                    break;
                case "DATEANDTIME.MONTH":
                case "MONTH":
                    func = (x) =>
                    {
                        return DateFunctions.Month(x);
                    };
                    break;
                // MONTHNAME receives only the value passed in. Any abbreviation flag is outside
                // this one-argument lookup.
                case "DATEANDTIME.MONTHNAME":
                case "MONTHNAME":
                    func = (x) =>
                    {
                        return DateFunctions.MonthName(x);
                    };
                    break;
                case "DATEANDTIME.SECOND":
                case "SECOND":
                    func = (x) =>
                    {
                        return DateFunctions.Second(x);
                    };
                    break;
                case "DATEANDTIME.TIMEVALUE":
                case "TIMEVALUE":
                    func = (x) =>
                    {
                        return DateFunctions.TimeValue(x);
                    };
                    break;
                case "DATEANDTIME.YEAR":
                case "YEAR":
                    func = (x) =>
                    {
                        return DateFunctions.Year(x);
                    };
                    break;
                // WEEKDAY and WEEKDAYNAME take no first-day-of-week argument in this table.
                // Whatever start of week applies is fixed inside DateFunctions for the
                // single-argument call.
                case "DATEANDTIME.WEEKDAY":
                case "WEEKDAY":
                    func = (x) =>
                    {
                        return DateFunctions.Weekday(x);
                    };
                    break;
                case "DATEANDTIME.WEEKDAYNAME":
                case "WEEKDAYNAME":
                    func = (x) =>
                    {
                        return DateFunctions.WeekdayName(x);
                    };
                    break;
                // Information functions accept INFORMATION. or bare names and forward to
                // InformationFunctions.
                case "INFORMATION.ISARRAY":
                case "ISARRAY":
                    func = (x) =>
                    {
                        return InformationFunctions.IsArray(x);
                    };
                    break;
                case "INFORMATION.ISDATE":
                case "ISDATE":
                    func = (x) =>
                    {
                        return InformationFunctions.IsDate(x);
                    };
                    break;
                case "INFORMATION.ISNOTHING":
                case "ISNOTHING":
                    func = (x) =>
                    {
                        return InformationFunctions.IsNothing(x);
                    };
                    break;
                case "INFORMATION.ISNUMERIC":
                case "ISNUMERIC":
                    func = (x) =>
                    {
                        return InformationFunctions.IsNumeric(x);
                    };
                    break;
                case "INFORMATION.ISERROR":
                case "ISERROR":
                    func = (x) =>
                    {
                        return InformationFunctions.IsError(x);
                    };
                    break;
                // Only the qualified spelling is listed here, because the bare ISDBNULL label is
                // already taken by the Convert group above.
                case "INFORMATION.ISDBNULL":
                    func = (x) =>
                    {
                        return InformationFunctions.IsDBNull(x);
                    };
                    break;
                // String functions accept STRINGS. or bare names and forward to StringFunctions.
                case "STRINGS.ASC":
                case "ASC":
                    func = (x) =>
                    {
                        return StringFunctions.Asc(x);
                    };
                    break;
                case "STRINGS.ASCW":
                case "ASCW":
                    func = (x) =>
                    {
                        return StringFunctions.AscW(x);
                    };
                    break;
                case "STRINGS.CHR":
                case "CHR":
                    func = (x) =>
                    {
                        return StringFunctions.Chr(x);
                    };
                    break;
                case "STRINGS.CHRW":
                case "CHRW":
                    func = (x) =>
                    {
                        return StringFunctions.ChrW(x);
                    };
                    break;
                // FORMATCURRENCY, FORMATDATETIME, FORMATNUMBER and FORMATPERCENT resolve only as
                // one-argument calls in this method. Formatting options beyond the value itself
                // are whatever StringFunctions applies to a single Variant.
                case "STRINGS.FORMATCURRENCY":
                case "FORMATCURRENCY":
                    func = (x) =>
                    {
                        return StringFunctions.FormatCurrency(x);
                    };
                    break;
                case "STRINGS.FORMATDATETIME":
                case "FORMATDATETIME":
                    func = (x) =>
                    {
                        return StringFunctions.FormatDateTime(x);
                    };
                    break;
                case "STRINGS.FORMATNUMBER":
                case "FORMATNUMBER":
                    func = (x) =>
                    {
                        return StringFunctions.FormatNumber(x);
                    };
                    break;
                case "STRINGS.FORMATPERCENT":
                case "FORMATPERCENT":
                    func = (x) =>
                    {
                        return StringFunctions.FormatPercent(x);
                    };
                    break;
                // JOIN and SPLIT are listed with one argument as well, so no delimiter is supplied
                // by this delegate.
                case "STRINGS.JOIN":
                case "JOIN":
                    func = (x) =>
                    {
                        return StringFunctions.Join(x);
                    };
                    break;
                case "STRINGS.LCASE":
                case "LCASE":
                    func = (x) =>
                    {
                        return StringFunctions.LCase(x);
                    };
                    break;
                // LEN forwards the Variant as is. How a null or non-string argument is measured is
                // decided by StringFunctions.Len.
                case "STRINGS.LEN":
                case "LEN":
                    func = (x) =>
                    {
                        return StringFunctions.Len(x);
                    };
                    break;
                case "STRINGS.LTRIM":
                case "LTRIM":
                    func = (x) =>
                    {
                        return StringFunctions.LTrim(x);
                    };
                    break;
                case "STRINGS.RTRIM":
                case "RTRIM":
                    func = (x) =>
                    {
                        return StringFunctions.RTrim(x);
                    };
                    break;
                case "STRINGS.SPACE":
                case "SPACE":
                    func = (x) =>
                    {
                        return StringFunctions.Space(x);
                    };
                    break;
                case "STRINGS.SPLIT":
                case "SPLIT":
                    func = (x) =>
                    {
                        return StringFunctions.Split(x);
                    };
                    break;
                case "STRINGS.STRREVERSE":
                case "STRREVERSE":
                    func = (x) =>
                    {
                        return StringFunctions.StrReverse(x);
                    };
                    break;
                case "STRINGS.TRIM":
                case "TRIM":
                    func = (x) =>
                    {
                        return StringFunctions.Trim(x);
                    };
                    break;
                case "STRINGS.UCASE":
                case "UCASE":
                    func = (x) =>
                    {
                        return StringFunctions.UCase(x);
                    };
                    break;
                // RND is reached through VBMATH. or the bare name. Its one argument is handed to
                // RandomFunctions.Rnd unchanged.
                case "VBMATH.RND":
                case "RND":
                    func = (x) =>
                    {
                        return RandomFunctions.Rnd(x);
                    };
                    break;
                // Any other text, including an empty string, ends here. Returning null instead of
                // throwing leaves the decision about an unknown name to the caller.
                default:
                    func = null;
                    break;
            }
            // A non-null result is a delegate ready to be invoked. Null means no label above
            // matched the upper-cased name.
            return func;
        }
    }
}
