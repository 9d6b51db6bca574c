/*
 * Extension methods give .NET strings JavaScript-style string operations, so translated script
 * code can call charAt, slice, split, replace and similar methods directly on a string. Numeric
 * arguments arrive as double and are truncated to int before use. Many methods clamp out-of-range
 * positions or return an empty string or -1 instead of throwing. The overloads that take a
 * JsRegExp branch on its global flag: non-global calls act on the first match only, and global
 * ones walk every match. Several one-argument overloads forward to a two-argument form and pass
 * Int32.MaxValue, which the clamping then cuts to the string's length.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Text.RegularExpressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class StringUtil
    {
        /// <summary>
        /// Truncates index and returns the UTF-32 code point there, so a high surrogate followed by
        /// a low surrogate yields their combined value. An index outside the string throws instead
        /// of returning a marker value.
        /// </summary>
        public static int charCodeAt(this string expression, double index)
        {
            return Char.ConvertToUtf32(expression, (int) index);
        }

        /// <summary>
        /// The range check runs on the double before truncation, so -0.5 returns "" while 2.7 on
        /// "abcd" reads index 2 and returns "c".
        /// </summary>
        public static string charAt(this string expression, double index)
        {
            if (index < 0 || index >= expression.Length)
                return "";
            return expression[(int) index].ToString();
        }

        /// <summary>
        /// Appends each extra string after expression in argument order, so "a".concat("b", "c")
        /// gives "abc".
        /// </summary>
        public static string concat(this string expression, params string[] strings)
        {
            var result = new System.Text.StringBuilder(expression);
            for (int i = 0; i < strings.Length; i++)
                result.Append(strings[i]);
            return result.ToString();
        }

        public static int indexOf(this string expression, string substr)
        {
            return indexOf(expression, substr, 0);
        }

        /// <summary>
        /// A null or empty substr gives -1. The start is clamped to [0, Length] so string.IndexOf
        /// never throws for a negative or oversized start; "abcabc".indexOf("c", -5) searches from
        /// 0 and returns 2.
        /// </summary>
        public static int indexOf(this string expression, string substr, double index)
        {
            if (string.IsNullOrEmpty(substr))
                return -1;

            int i = expression.IndexOf(substr, (int) Math.Min(Math.Max(index, 0), expression.Length));
            // The hit must not fall before index: with index 2.5 the search starts at 2, but a hit
            // at 2 is discarded because 2 < 2.5.
            return i >= 0 && i >= index ? i : -1;
        }

        public static int lastIndexOf(this string expression, string substr)
        {
            return lastIndexOf(expression, substr, Int32.MaxValue);
        }

        /// <summary>
        /// Searches only the prefix that could hold a match starting at or before maxlastIndex, of
        /// length maxlastIndex plus the length of substr, capped at the string length. For
        /// "abcabc", "bc", 3 the prefix is "abcab", the last hit is 1, and 1 &lt;= 3, so 1 is
        /// returned. The sum is computed in double, so the Int32.MaxValue from the one-argument
        /// overload cannot overflow.
        /// </summary>
        public static int lastIndexOf(this string expression, string substr, double maxlastIndex)
        {
            if (substr == null)
                return -1;

            // A negative limit becomes 0, so only a match at position 0 can be found.
            maxlastIndex = maxlastIndex < 0 ? 0 : maxlastIndex;
            int idx = expression.Substring(0, (int) Math.Min(expression.Length, maxlastIndex + substr.Length)).LastIndexOf(substr);
            return idx >= 0 && maxlastIndex >= idx ? idx : -1;
        }

        /// <summary>
        /// Method implements or partially supports the definition of the Javascript match function
        /// </summary>
        public static MatchResult match(this string target, string expression)
        {
            string source = target;
            // The pattern runs twice, once to test and once to capture; when nothing matches the
            // result is null rather than an empty list.
            if (!Regex.IsMatch(source, expression))
                return null;

            MatchResult result = new MatchResult();

            var match = Regex.Match(source, expression);
            // Every group, starting with group 0 for the whole match, is appended in group-number
            // order; a group that took no part contributes an empty string, since Group.Value is
            // empty for it.
            foreach (Group group in match.Groups)
            {
                ArrayExtensions.Append(result, new[] {group.Value});
            }
            result.input = source;
            result.index = match.Index;

            return result;
        }

        /// <summary>
        /// Method implements or partially supports the definition of the Javascript match function
        /// </summary>
        public static MatchResult match(this string target, JsRegExp expression)
        {
            string source = target;
            if (!expression.IsMatch(source))
                return null;

            MatchResult result = new MatchResult();

            // With the global flag the result holds only the whole text of each match, and input
            // and index stay unset.
            if (expression.@global)
            {
                foreach (Match match in expression.Matches(source))
                    result.Add(match.Value);
            }
            else
            {
                var match = expression.Match(source);
                foreach (Group group in match.Groups)
                {
                    // Unlike the string overload, a group that did not participate is stored as
                    // null, keeping its slot so later group numbers stay aligned.
                    if (group.Success)
                        result.Add(group.Value);
                    else
                        result.Add((string) null);
                }

                result.input = source;
                result.index = match.Index;
            }
            return result;
        }

        /// <summary>
        /// Treats searchRegExp as literal text, not a pattern, and string.Replace replaces every
        /// occurrence; a null search returns the input unchanged.
        /// </summary>
        public static string replace(this string expression, string searchRegExp, string replaceString)
        {
            if (searchRegExp == null)
                return expression;

            return expression.Replace(searchRegExp, replaceString);
        }

        public static string replace(this string expression, JsRegExp searchRegExp, string replaceString)
        {
            if (searchRegExp.@global)
                return searchRegExp.Replace(expression, replaceString);
            else
                return searchRegExp.Replace(expression, replaceString, 1);
        }

        /// <summary>
        /// Rebuilds the string piece by piece: text between matches is copied, and each match is
        /// replaced by the callback's value, given the whole match and capture group 1. A pattern
        /// without group 1 hands the callback an empty string for it. The value passes through
        /// Match.Result, so $ substitutions such as $1 inside it are expanded against the match.
        /// </summary>
        public static string replace(this string expression, JsRegExp searchRegExp, Func<string, string, string> replaceFunc)
        {
            if (!searchRegExp.IsMatch(expression))
                return expression;

            if (searchRegExp.@global)
            {
                // Trace with a global \d pattern on "a1b2" and a callback returning "#": the match
                // at 1 appends "a#" and sets prevIndex to 2, the match at 3 appends "b#" and sets
                // it to 4, and the empty tail gives "a#b#".
                string result = "";
                int prevIndex = 0;
                foreach (Match match in searchRegExp.Matches(expression))
                {
                    GroupCollection groups = match.Groups;
                    string value = replaceFunc(groups[0].Value, groups[1].Value);

                    result += expression.Substring(prevIndex, match.Index - prevIndex) + match.Result(value);

                    // prevIndex marks the first character after the last match, so the gap copy
                    // and the final tail never repeat matched text.
                    prevIndex = match.Index + match.Length;
                }

                result += expression.Substring(prevIndex);

                return result;
            }
            else
            {
                // Only the first match is replaced; the IsMatch check above guarantees one exists.
                var match = searchRegExp.Match(expression);
                GroupCollection groups = match.Groups;
                string value = replaceFunc(groups[0].Value, groups[1].Value);
                return expression.Substring(0, match.Index) + match.Result(value) + expression.Substring(match.Index + match.Length);
            }

        }
        
        /// <summary>
        /// Same construction as the two-argument callback overload, with capture groups 1 and 2
        /// passed to the callback.
        /// </summary>
        public static string replace(this string expression, JsRegExp searchRegExp, Func<string, string, string, string> replaceFunc)
        {
            if (!searchRegExp.IsMatch(expression))
                return expression;

            if (searchRegExp.@global)
            {
                string result = "";
                int prevIndex = 0;
                foreach (Match match in searchRegExp.Matches(expression))
                {
                    GroupCollection groups = match.Groups;
                    string value = replaceFunc(groups[0].Value, groups[1].Value, groups[2].Value);

                    result += expression.Substring(prevIndex, match.Index - prevIndex) + match.Result(value);

                    prevIndex = match.Index + match.Length;
                }

                result += expression.Substring(prevIndex);

                return result;
            }
            else
            {
                var match = searchRegExp.Match(expression);
                GroupCollection groups = match.Groups;
                string value = replaceFunc(groups[0].Value, groups[1].Value, groups[2].Value);
                return expression.Substring(0, match.Index) + match.Result(value) + expression.Substring(match.Index + match.Length);
            }

        }
        
        /// <summary>
        /// Same construction with groups 1 to 3; groups the pattern lacks reach the callback as
        /// empty strings.
        /// </summary>
        public static string replace(this string expression, JsRegExp searchRegExp, Func<string, string, string, string, string> replaceFunc)
        {
            if (!searchRegExp.IsMatch(expression))
                return expression;

            if (searchRegExp.@global)
            {
                string result = "";
                int prevIndex = 0;
                foreach (Match match in searchRegExp.Matches(expression))
                {
                    GroupCollection groups = match.Groups;
                    string value = replaceFunc(groups[0].Value, groups[1].Value, groups[2].Value, groups[3].Value);

                    result += expression.Substring(prevIndex, match.Index - prevIndex) + match.Result(value);

                    prevIndex = match.Index + match.Length;
                }

                result += expression.Substring(prevIndex);

                return result;
            }
            else
            {
                var match = searchRegExp.Match(expression);
                GroupCollection groups = match.Groups;
                string value = replaceFunc(groups[0].Value, groups[1].Value, groups[2].Value, groups[3].Value);
                return expression.Substring(0, match.Index) + match.Result(value) + expression.Substring(match.Index + match.Length);
            }
        }

        /// <summary>
        /// Method implements or partially supports the definition of the Javascript search function
        /// </summary>
        public static int search(this string expression, string searchRegExp)
        {
            // The string pattern becomes a JsRegExp with empty flags, so the search is not global.
            return search(expression, new JsRegExp(searchRegExp, ""));
        }

        /// <summary>
        /// Method implements or partially supports the definition of the Javascript search function
        /// </summary>
        public static int search(this string expression, JsRegExp searchRegExp)
        {
            // Only the start of the first match is used, and -1 means no match.
            var match = searchRegExp.Match(expression);
            if (match.Success)
                return match.Index;

            return -1;
        }

        public static string slice(this string expression, double start)
        {
            return slice(expression, start, System.Int32.MaxValue);
        }

        /// <summary>
        /// A negative start or end counts back from the end, then both are clamped to the string:
        /// "hello".slice(-3) gets start 2 and end Int32.MaxValue cut to 5, giving "llo". If end
        /// falls at or before start, as in slice(3, 1), the result is empty rather than swapped as
        /// in substring.
        /// </summary>
        public static string slice(this string expression, double start, double end)
        {
            int len = expression.Length;
            int startIndex = (int) start;
            int endIndex = (int) end;
            
            startIndex = startIndex < 0 ? expression.Length + startIndex : startIndex;
            endIndex = endIndex < 0 ? expression.Length + endIndex : endIndex;

            startIndex = Math.Max(0, startIndex);
            endIndex = Math.Min(len, endIndex);

            if (endIndex <= startIndex)
                return "";

            return expression.Substring(startIndex, endIndex - startIndex);
        }

        public static System.Collections.Generic.List<string> split(this string expression, string delimiter)
        {
            return split(expression, delimiter, Int32.MaxValue);
        }

        /// <summary>
        /// A limit of zero or below means no limit. The string is split fully and then the first l
        /// pieces are kept, so "a,b,c".split(",", 2) yields ["a", "b"]. A null delimiter yields one
        /// element holding the whole string, and StringSplitOptions.None keeps empty pieces between
        /// adjacent delimiters.
        /// </summary>
        public static System.Collections.Generic.List<string> split(this string expression, string delimiter, double limit)
        {
            int l = (int) limit > 0 ? (int) limit : Int32.MaxValue;
            string[] array = delimiter == null
                ? new[] {expression}
                : expression.Split(new[] {delimiter}, Int32.MaxValue, StringSplitOptions.None);

            System.Collections.Generic.List<string> result = new System.Collections.Generic.List<string>();

            l = Math.Min(l, array.Length);
            for (int i = 0; i < l; i++)
                result.Add(array[i]);

            return result;
        }

        public static System.Collections.Generic.List<string> split(this string expression, JsRegExp delimiter)
        {
            // The splitting is left to JsRegExp.Split; the pieces are copied into a List, the same
            // return type as the string overloads.
            string[] array = delimiter.Split(expression);

            System.Collections.Generic.List<string> result = new System.Collections.Generic.List<string>();

            for (int i = 0; i < array.Length; i++)
                result.Add(array[i]);

            return result;
        }

        /// <summary>
        /// Method implements or partially supports the definition of the Javascript substr function
        /// </summary>
        public static string substr(this string expression, double start)
        {
            return substr(expression, start, Int32.MaxValue);
        }

        /// <summary>
        /// Method implements or partially supports the definition of the Javascript substr function
        /// </summary>
        public static string substr(this string expression, double start, double length)
        {
            // The second argument is a length, not an end. A negative start counts from the end
            // and is floored at 0, and the length is cut to what remains: "hello".substr(-3, 2)
            // gives start 2, length 2, "ll". A length of zero or less gives "".
            int len = expression.Length;
            int intStart = (int) start, intLength = (int) length;
            intStart = intStart < 0 ? Math.Max(0, intStart + len) : intStart;

            if (intStart >= len || intLength <= 0)
                return "";

            intLength = Math.Min(intLength, len - intStart);
            return expression.Substring(intStart, intLength);
        }

        public static string substring(this string expression, double start)
        {
            return substring(expression, start, Int32.MaxValue);
        }

        public static string substring(this string expression, double start, double end)
        {
            int len = expression.Length;
            int s = (int) start, e = (int) end;
            
            // Both bounds are clamped to the string. Swapping the bounds makes substring(4, 1) equal
            // substring(1, 4).
            s = Math.Max(0, Math.Min(s, len));
            e = Math.Max(0, Math.Min(e, len));
            
            if (s > e)
            {
                int temp = s;
                s = e;
                e = temp;
            }

            // After clamping and swapping, s is the smaller bound, so s equal to the length means
            // both bounds sit at the end and the result is empty.
            if (s >= len)
                return "";
            return expression.Substring(s, e - s);
        }

        public static string toLowerCase(this string expression)
        {
            // Casing follows the current culture, and the locale variants below call these same
            // methods, so both pairs behave identically.
            return expression.ToLower();
        }

        public static string toUpperCase(this string expression)
        {
            return expression.ToUpper();
        }

        public static string toLocaleLowerCase(this string expression)
        {
            return expression.toLowerCase();
        }

        public static string toLocaleUpperCase(this string expression)
        {
            return expression.toUpperCase();
        }

        public static int localeCompare(this string self, string that)
        {
            return StringUtils.CompareStrings(self, that);
        }

        public static string trim(this string expression)
        {
            // With no arguments, Trim, TrimStart and TrimEnd remove .NET white-space characters.
            return expression.Trim();
        }

        public static string trimStart(this string expression)
        {
            return expression.TrimStart();
        }

        public static string trimEnd(this string expression)
        {
            return expression.TrimEnd();
        }

        public static string toString(this string expression)
        {
            // toString and valueOf hand back the same instance unchanged.
            return expression;
        }

        public static string valueOf(this string expression)
        {
            return expression;
        }

        #region bridge-String

        /// <summary>
        /// The string overloads of StartsWith and EndsWith compare using the current culture, while
        /// Contains compares ordinally.
        /// </summary>
        public static bool startsWith (this string expression,string searchString)
        {
            return expression.StartsWith(searchString);
        }

        public static bool endsWith (this string expression,string searchString)
        {
            return expression.EndsWith(searchString);
        }

        public static bool includes (this string expression,string searchString)
        {
            return expression.Contains(searchString);
        }

        #endregion

    }
}
