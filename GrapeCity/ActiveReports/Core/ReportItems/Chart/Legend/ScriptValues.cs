/*
 * Classifies and converts loosely typed chart values for script-like evaluation. The public Is*
 * checks test a ChartValue's Type string against a looked-up name and otherwise fall back to exact
 * CLR type tests in the Is*Value helpers. Conversions and Compare first unwrap through GetValue,
 * then follow fixed coercion chains: numbers directly, parsable strings through NumberUtil,
 * booleans as 1 or 0, and DateTime through ScriptDate.valueOf. Values that cannot be converted or
 * ordered yield fixed results from EmbeddedArrays.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using global::System;
    using global::System.Collections.Generic;
    using global::System.ComponentModel;
    using global::System.Drawing;
    using global::System.Linq;
    using global::System.Text;
    using global::System.IO;
    using global::System.Collections;
    using global::System.Text.RegularExpressions;
    using global::System.Globalization;

    using System.Reflection;
    using System.Collections.Concurrent;

    internal class ScriptValues
    {
        /// <summary>
        /// Only exact type matches count, so char, bool and enums are not numeric; a boxed int?
        /// with a value boxes as int and still passes through IsNumberValue.
        /// </summary>
        internal static bool IsNumericType(Type a)
        {
            if (a == typeof(double) ||
                    a == typeof(int) ||
                    a == typeof(float) ||
                    a == typeof(decimal) ||
                    a == typeof(long) ||
                    a == typeof(short) ||
                    a == typeof(sbyte) ||
                    a == typeof(ulong) ||
                    a == typeof(uint) ||
                    a == typeof(ushort) ||
                    a == typeof(byte))
                return true;

            return false;
        }

        /// <summary>
        /// Null is never a number, and the runtime type alone decides, so the string "5" is not a
        /// number here.
        /// </summary>
        internal static bool IsNumberValue(object a)
        {
            if (a == null)
                return false;

            return IsNumericType(a.GetType());
        }

        internal static bool IsStringValue(object a)
        {
            if (a == null)
                return false;

            return a.GetType() == typeof(string);
        }

        internal static bool IsBooleanValue(object a)
        {
            if (a == null)
                return false;

            return a.GetType() == typeof(bool);
        }

        internal static bool IsDateValue(object a)
        {
            if (a == null)
                return false;

            return a.GetType() == typeof(DateTime);
        }

        /// <summary>
        /// For a ChartValue only its Type string is compared with a looked-up name, and its Value
        /// is not inspected; other objects fall back to the runtime-type test.
        /// </summary>
        public static bool IsNumber(object a)
        {
            var b = a as ChartValue;
            if (b != null)
                return b.Type == ResourceStrings.LookupString("",58408);

            return IsNumberValue(a);
        }

        public static bool IsString(object a)
        {
            var b = a as ChartValue;
            if (b != null)
                return b.Type == ResourceStrings.LookupString("",57379);

            return IsStringValue(a);
        }

        public static bool IsBoolean(object a)
        {
            var b = a as ChartValue;
            if (b != null)
                return b.Type == ResourceStrings.LookupString("",62960);

            return IsBooleanValue(a);
        }

        /// <summary>
        /// Accepts a ScriptDate directly as well, so both a plain DateTime and a ScriptDate count
        /// as dates.
        /// </summary>
        public static bool IsDate(object a)
        {
            var b = a as ChartValue;
            if (b != null)
                return b.Type == ResourceStrings.LookupString("",62467);

            if (a is ScriptDate)
                return true;

            return IsDateValue(a);
        }


        /// <summary>
        /// Works on the unwrapped value, so a ScriptDate becomes a local DateTime and takes the
        /// date branch; null gives 0, true gives 1 and false gives 0.
        /// </summary>
        public static double ToDouble(Object a)
        {
            var value = GetValue(a);
            if (value == null)
                return 0.0;

            if (IsNumberValue(value))
                return Convert.ToDouble(value);

            if (IsStringValue(value))
            {
                double d;
                // A string that NumberUtil cannot parse gets the same EmbeddedArrays value as an
                // unsupported type.
                if (NumberUtil.TryParse(Convert.ToString(value), out d))
                    return d;

                return EmbeddedArrays.GetDouble(2);
            }

            if (IsBooleanValue(value))
                return Convert.ToBoolean(value) ? 1 : 0;

            // A DateTime is wrapped again in a ScriptDate so that its numeric form comes from
            // valueOf.
            if (IsDateValue(value))
                return new ScriptDate(Convert.ToDateTime(value), null).valueOf();

            return EmbeddedArrays.GetDouble(2);
        }

        /// <summary>
        /// Convert.ToInt32 rounds ties to even, so 2.5 gives 2 and 3.5 gives 4, and it throws
        /// OverflowException for a non-finite or out-of-range double.
        /// </summary>
        public static int ToInt32(Object a)
        {
            return Convert.ToInt32(ToDouble(a));
        }

        /// <summary>
        /// GetValue is not called here: ChartValue and ScriptDate use their own formatting, null
        /// and bool map to looked-up strings, doubles use invariant culture, and other types go
        /// through Convert.ToString with the current culture.
        /// </summary>
        public static string ToString(Object a)
        {
            if (a == null)
                return ResourceStrings.LookupString("",58068);

            ChartValue v = a as ChartValue;
            if (v != null)
                return v.toString();

            ScriptDate d = a as ScriptDate;
            if (d != null)
                return ConvertHelper.toString(d);

            if (a is bool)
            {
                bool b = (bool)a;
                return b ? ResourceStrings.LookupString("",63411) : ResourceStrings.LookupString("",58372);
            }

            if (a is double)
                return ((double)a).ToString(CultureInfo.InvariantCulture);

            return Convert.ToString(a);
        }

        /// <summary>
        /// Null, false, zero, NaN and the empty string give false; any other value gives true,
        /// including a whitespace string or a DateTime.
        /// </summary>
        public static bool ToBoolean(Object a)
        {
            object value = GetValue(a);
            if (value == null)
                return false;

            if (IsBooleanValue(value))
                return Convert.ToBoolean(value);

            if (IsNumberValue(value))
            {
                double d = Convert.ToDouble(value);
                switch (d)
                {
                    case 0:
                        return false;
                    default:
                        return !double.IsNaN(d);
                }
            }

            if (IsStringValue(value))
                return !String.IsNullOrEmpty(Convert.ToString(value));

            return true;
        }

        /// <summary>
        /// A ScriptDate is returned unchanged and a DateTime, including one unwrapped from a
        /// ChartValue, is wrapped in a new ScriptDate; everything else, including strings, gives
        /// null.
        /// </summary>
        public static ScriptDate ToDate(Object a)
        {
            if (a is ScriptDate)
                return (ScriptDate)a;

            object value = GetValue(a);
            if (IsDateValue(value))
                return new ScriptDate(Convert.ToDateTime(value), null);

            return null;
        }

        /// <summary>
        /// Unlike ToDate, this relies on Convert.ToDateTime, so null yields DateTime.MinValue and a
        /// string is parsed with the current culture.
        /// </summary>
        public static DateTime ToDateTime(Object a)
        {
            return Convert.ToDateTime(GetValue(a));
        }

        /// <summary>
        /// Both sides are unwrapped first, so ChartValue and ScriptDate operands compare by their
        /// underlying values.
        /// </summary>
        public static int Compare(object a, object b)
        {
            a = GetValue(a);
            b = GetValue(b);

            // The same reference, including both sides being null, gives 0 at once.
            if (object.ReferenceEquals(a, b))
                return 0;

            var strValue1 = a is string;
            var strValue2 = b is string;
            var nullValue1 = a == null;
            var nullValue2 = b == null;
            // Two strings use culture-sensitive ordering through StringUtils.CompareStrings, while
            // a string against null returns the fixed EmbeddedArrays result rather than being
            // ordered.
            if (strValue1 && strValue2)
                return StringUtils.CompareStrings(ToString(a), ToString(b));
            else if (nullValue1 && nullValue2)
                return 0;
            else if (strValue1 && nullValue2 || nullValue1 && strValue2)
                return EmbeddedArrays.GetInt(7);

            // Booleans and dates become numbers before the type checks, so true against the int 1
            // compares equal through IComparable.
            if (IsBooleanValue(a))
                a = Convert.ToBoolean(a) ? 1 : 0;
            if (IsBooleanValue(b))
                b = Convert.ToBoolean(b) ? 1 : 0;

            if (IsDateValue(a))
                a = new ScriptDate(Convert.ToDateTime(a), null).valueOf();
            if (IsDateValue(b))
                b = new ScriptDate(Convert.ToDateTime(b), null).valueOf();

            var type1 = a != null ? a.GetType() : null;
            var type2 = b != null ? b.GetType() : null;
            // CompareTo is used only when the types match or b's type derives from a's, and the
            // second branch swaps the roles and negates the result; int against double fails both
            // tests and falls through to the double comparison.
            if (a is IComparable)
            {
                if (type1 == type2 || type1.IsAssignableFrom(type2))
                    return ((IComparable)a).CompareTo(b);
            }

            if (b is IComparable)
            {
                if (type2 == type1 || type2.IsAssignableFrom(type1))
                    return -((IComparable)b).CompareTo(a);
            }

            var isNumeric1 = IsNumberValue(a);
            var isNumeric2 = IsNumberValue(b);
            if (isNumeric1 || isNumeric2)
            {
                // A null side becomes 0 but is flagged as neither number nor string, so a number
                // against null ends at the fixed EmbeddedArrays result.
                a = a != null ? a : 0;
                b = b != null ? b : 0;
                if (isNumeric1 && isNumeric2)
                {
                    var val1 = Convert.ToDouble(a);
                    var val2 = Convert.ToDouble(b);
                    if (val1 == val2)
                        return 0;

                    return val1 > val2 ? 1 : -1;
                }
                else if (isNumeric1)
                {
                    // A numeric string on the other side is parsed, so 5 against "5" gives 0 and
                    // 10 against "9" gives 1; an unparsable string gives the fixed result.
                    if (IsString(b))
                    {
                        double val2;
                        if (NumberUtil.TryParse(ToString(b), out val2))
                        {
                            var val1 = Convert.ToDouble(a);
                            if (val1 == val2)
                                return 0;

                            return val1 > val2 ? 1 : -1;
                        }
                    }
                }
                else if (isNumeric2)
                {
                    if (IsString(a))
                    {
                        double val1;
                        if (NumberUtil.TryParse(ToString(a), out val1))
                        {
                            var val2 = Convert.ToDouble(b);
                            if (val1 == val2)
                                return 0;

                            return val1 > val2 ? 1 : -1;
                        }
                    }
                }

                return EmbeddedArrays.GetInt(7);
            }

            // Values that are neither comparable nor numeric count as equal only when Equals says
            // so; otherwise the fixed result is returned.
            if (Equals(a, b))
                return 0;

            return EmbeddedArrays.GetInt(7);
        }

        /// <summary>
        /// Unwraps one ChartValue layer, then turns a ScriptDate into its local DateTime; anything
        /// else, including a ChartValue inside another ChartValue, is returned as it is.
        /// </summary>
        public static object GetValue(object a)
        {
            if (a == null)
                return null;

            var val = a as ChartValue;
            if (val != null)
                a = val.Value;

            var datetime = a as ScriptDate;
            if (datetime == null)
                return a;

            a = datetime.getLocalDateTime();

            return a;
        }
    }
}
