/*
 * Splits path strings on a separator while keeping separators that are escaped, then breaks the
 * pieces further, normalizes them and can trim them or wrap a value in one of two templates.
 * _split swaps each escaped separator for a character not found in the input, splits, and then
 * puts the separator back. slicePathArray runs _split, then hides a set of characters behind an
 * unused character pair so that a second regex split and _normalize leave them alone, and restores
 * them at the end. The patterns, flags and numeric bounds all come from ResourceStrings and
 * EmbeddedArrays.
 */
using System.Collections.Generic;
using System.Linq;

#pragma warning disable CA1822, IDE1006
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathTemplates {
        /// <summary>
        /// Holds two template strings; getTemplateValueSection picks one of them by its boolean
        /// argument.
        /// </summary>
        private static readonly List<string> TemplateSections = new List<string>() {
            ResourceStrings.LookupString("", 62168),
            ResourceStrings.LookupString("", 58569)
        };

        /* Solve a string split pattern */
        public static List</* path */string> _split(string a, string b) {
            // The local functions below capture marker and markerPattern, which are set only in
            // the branch that finds the separator and before Map calls RestoreSeparator.
            string separator = b;
            string marker = default;
            JsRegExp markerPattern = default;
            // Rejects a null input, a null separator, a separator longer than the EmbeddedArrays
            // limit, and a separator at that limit whose first character is one particular
            // looked-up character.
            if (a == null || separator == null || separator.Length > EmbeddedArrays.GetInt(1)
                || (separator.Length == EmbeddedArrays.GetInt(1) && StringUtil.charAt(separator, EmbeddedArrays.GetDouble(0)) == ResourceStrings.LookupString("", 61629))) {
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), separator);
            }

            if (StringUtil.indexOf(a, separator) >= EmbeddedArrays.GetInt(0)) {
                // When the length of the first match, taken modulo one EmbeddedArrays value,
                // equals another, the input is refused with an empty list rather than an
                // exception.
                MatchResult d = StringUtil.match(a, new JsRegExp(ResourceStrings.LookupString("", 60838), ""));
                if (d != null && ArrayExtensions.Get((List<string>)d, EmbeddedArrays.GetInt(0)).Length % EmbeddedArrays.GetInt(2) == EmbeddedArrays.GetInt(1)) {
                    return new List</* path */string>();
                }

                // The marker must not already occur in the input, or RestoreSeparator would also
                // turn real characters into separators.
                marker = FindUnusedChar(a);
                markerPattern = new JsRegExp(marker, ResourceStrings.LookupString("", 62074));
                // There are three steps: runs that are captured before the separator are rewritten
                // by RestoreMarker, the result is split on the real separator, and each piece gets
                // its marker turned back into the separator.
                return ArrayExtensions.Map(StringUtil.split(StringUtil.replace(a, new JsRegExp(ResourceStrings.LookupString("", 61878) + EscapeRegExp(separator), ResourceStrings.LookupString("", 62074)), RestoreMarker), separator), RestoreSeparator);
            } else {
                // With no separator present, the whole input is the only segment.
                return new List</* path */string>() {
                    a
                };
            }

            /* local function */ string RestoreMarker(string whole, string slashes) { int f = slashes.Length; return f % EmbeddedArrays.GetInt(2) != 0 ? StringUtil.substr(slashes, EmbeddedArrays.GetDouble(0), f - EmbeddedArrays.GetInt(1)) + marker : whole; }
            /* local function */ string RestoreSeparator(string segment) { return StringUtil.replace(segment, markerPattern, separator); }
        }

        /* Normalize a path */
        public static string _normalize(string a) {
            // An empty path is returned at once instead of going through the regex.
            return a == "" ? a : StringUtil.replace(
                a, new JsRegExp(ResourceStrings.LookupString("", 61661), ResourceStrings.LookupString("", 60189)), ResourceStrings.LookupString("", 57689));
        }

        /* Trim a path */
        public static string TrimWhitespace(string a) {
            if (a == "") {
                return a;
            }

            a = StringUtil.replace(a, new JsRegExp(ResourceStrings.LookupString("", 58352), ""), "");
            // This repeats while the first pattern matches, stops early once the second pattern
            // tests true, and cuts the string to a prefix bounded by an EmbeddedArrays value on
            // each pass.
            while (new JsRegExp(ResourceStrings.LookupString("", 63652), "").Exec(a) != null) {
                if (new JsRegExp(ResourceStrings.LookupString("", 58154), "").Test(a)) {
                    break;
                }

                a = StringUtil.slice(a, EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(25));
            }

            return a;
        }

        private static string EscapeRegExp(string b) { return StringUtil.replace(b, new JsRegExp(ResourceStrings.LookupString("", 59106), ResourceStrings.LookupString("", 58185)), ResourceStrings.LookupString("", 58369)); }

        /// <summary>
        /// Joins the characters into one string, escapes them with a regex replace, and wraps the
        /// result between a looked-up prefix and suffix to form a single pattern.
        /// </summary>
        private static JsRegExp BuildEscapePattern(List<string> b) { var c = StringUtil.replace(ArrayExtensions.Join(b, ""), new JsRegExp(ResourceStrings.LookupString("", 60724), ResourceStrings.LookupString("", 60909)), ResourceStrings.LookupString("", 59078)); return new JsRegExp(ResourceStrings.LookupString("", 61195) + c + ResourceStrings.LookupString("", 58447), ResourceStrings.LookupString("", 60909)); }

        private static string FindUnusedChar(string b) {
            // Starts at the first bound and jumps straight to a second start value after it, then
            // steps upward to the end bound. It returns the first character that is absent from b
            // and throws if every candidate occurs.
            for (int c = EmbeddedArrays.GetInt(0); c < EmbeddedArrays.GetInt(66); c = c == 0 ? EmbeddedArrays.GetInt(11) : c + EmbeddedArrays.GetInt(1)) {
                var e = StringUtils.fromCharCode(new int[] { c });

                if (StringUtil.indexOf(b, e) == -1) {
                    return e;
                }
            }
            throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), b);
        }

        private static string FindUnusedCharPair(string b) {
            string e = default;
            // Tries pairs of consecutive character codes and returns the first pair where neither
            // character occurs in b.
            for (int c = EmbeddedArrays.GetInt(11); c < EmbeddedArrays.GetInt(66); c += EmbeddedArrays.GetInt(2)) {
                var d = StringUtils.fromCharCode(new int[] { c });
                e = StringUtils.fromCharCode(new int[] { c + EmbeddedArrays.GetInt(1) });

                if (StringUtil.indexOf(b, d) == -1 && StringUtil.indexOf(b, e) == -1) {
                    return d + e;
                }
            }
            throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), b);
        }

        private static string TranslateChars(string b, string c, string d, bool e) {
            // Both character sets must be non-null and of equal length, because a character's
            // index in one set picks its replacement in the other.
            if (c == null || d == null || c.Length != d.Length) {
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(67), c, d);
            }

            if (e) {
                // In this branch each character of d is replaced by the character of c at the same
                // index.
                for (int g = d.Length, h = EmbeddedArrays.GetInt(0); h < g; h += EmbeddedArrays.GetInt(1)) {
                    b = StringUtil.replace(b, new JsRegExp(StringUtil.charAt(d, h), ResourceStrings.LookupString("", 58162)), StringUtil.charAt(c, h));
                }

                return b;
            }

            // In this branch each matched character is looked up in c and replaced by the
            // character at that index in d. The match is kept when the lookup gives nothing.
            return StringUtil.replace(b, new JsRegExp(ResourceStrings.LookupString("", 58523), ResourceStrings.LookupString("", 58162)), (match, ch) => { var rs = StringUtil.charAt(d, StringUtil.indexOf(c, ch)); return rs == null || rs == "" ? match : rs; });
        }

        private static string EscapeChars(string b, List<string> c) { return StringUtil.replace(b, BuildEscapePattern(c), ResourceStrings.LookupString("", 58611)); }

        public static string getTemplateValueSection(string a, string b, bool c) {
            // Splits a looked-up string into single characters, which are then escaped in both the
            // value and the optional suffix.
            var d = StringUtil.split(ResourceStrings.LookupString("", 60420), "");
            var e = EscapeChars(a, d);
            b = b != null && b != "" ? ResourceStrings.LookupString("", 59486) + EscapeChars(b, d) : "";
            // Takes the second template when the flag maps to the EmbeddedArrays value, otherwise
            // the first. The escaped value goes into its placeholder, then the prefixed suffix and
            // a closing string are added.
            return StringUtil.replace(ArrayExtensions.Get(TemplateSections, (c ? 1 : 0) == EmbeddedArrays.GetInt(0) ? 1 : 0), new JsRegExp(ResourceStrings.LookupString("", 58442), ResourceStrings.LookupString("", 62156)), e) + b + ResourceStrings.LookupString("", 62447);
        }

        public static List</* path */string> slicePathArray(string a) {
            var b = _split(a, ResourceStrings.LookupString("", 59151));
            List<string> c = new List<string>();
            double d = b.Count;
            // An empty result from _split, including its refusal case, gives an empty list here.
            if (!(d > EmbeddedArrays.GetDouble(0))) {
                return c;
            }

            string fromChars = ResourceStrings.LookupString("", 62452);
            // The pair is taken from the whole input, so it cannot clash with any segment.
            string toChars = FindUnusedCharPair(a);
            for (int f = EmbeddedArrays.GetInt(0); f < d; f += EmbeddedArrays.GetInt(1)) {
                string g = ArrayExtensions.Get(b, f);
                g = TranslateChars(g, fromChars, toChars, EmbeddedArrays.GetInt(0) != 0);
                List<string> h = StringUtil.split(g, new JsRegExp(ResourceStrings.LookupString("", 60508), ""));
                // Drops empty pieces. A segment whose split leaves nothing is kept whole by the
                // else branch.
                h = ArrayExtensions.filter(h, (string u) => u != null ? u != "" : EmbeddedArrays.GetInt(0) != 0);
                if (h.Count > EmbeddedArrays.GetInt(0)) {
                    c = ArrayExtensions.concat(c, h);
                } else {
                    ArrayExtensions.Append(c, new string[] { g });
                }
            }

            // The two TranslateChars calls pass flags built from different EmbeddedArrays entries,
            // so the characters hidden in the loop are restored after _normalize.
            return ArrayExtensions.Map(c, (string segment) => TranslateChars(_normalize(segment), fromChars, toChars, EmbeddedArrays.GetInt(1) != 0));
        }
    }
}
